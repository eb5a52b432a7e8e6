''' <summary>
''' Runs the module's Main by reflection with console output captured and one empty input line
''' supplied, then compares the two printed lines exactly.
''' </summary>
Public Class Module1Tests
	<Fact>
	Public Sub MainPrintsEventValueThenDescription()
		Dim output As New StringWriter()
		Console.SetOut(output)
		Console.SetIn(New StringReader(Environment.NewLine))
		Type.GetType("Ch7_UsingYourClass.Module1, Ch7UsingYourClass").GetMethod("Main").Invoke(Nothing, Nothing)
		Assert.Equal("The event returned: 10" & Environment.NewLine & "Sample return value from calling Method1" & Environment.NewLine, output.ToString())
	End Sub
End Class
