' Defines a class whose method signals its argument through Event1, then returns fixed text.
Class SampleClass
	Event Event1(ByVal Value As Integer)

	Function Method1(ByVal val As Integer) As String
		' Handlers run synchronously here, before the return.
		RaiseEvent Event1(val)
		Return "Sample return value from calling Method1"
	End Function

	Property Property1() As String
		Get
			Return mProperty1
		End Get
		Set(ByVal Value As String)
			mProperty1 = Value
		End Set
	End Property
	Private mProperty1 As String
End Class
