' Prints the event value 10 first, then Method1's returned message.
Module Module1
	Sub Main()
		Dim Result As String

		Result = myObject.Method1(10)
		Console.WriteLine(Result)

		myObject.Property1 = "Value"

		Console.ReadLine()
	End Sub

	Sub myObject_Event1(ByVal Value As Integer) Handles myObject.Event1
		Console.WriteLine("The event returned: " & Value)
	End Sub

	''' <summary>
	''' WithEvents lets Handles attach myObject_Event1 to this instance.
	''' </summary>
	WithEvents myObject As New SampleClass
End Module
