''' <summary>
''' Drives the C# sample's main form by calling its protected mouse handlers and reading its private
''' fields through reflection. The tests check that a left-button drag records one rectangle, that
''' growing the client area raises Resize and keeps the status bar across the bottom edge, and that
''' the stored custom colours fit a ColorDialog.
''' </summary>
Public Class MainFormTests
	<Fact>
	Public Sub LeftDragOnMainFormStoresARectangle()
		Dim form As New LEAD.Samples.Windows.Forms.CS.MainForm()
		form.Show()
		For Each name As String In New String() {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
			' The press lands at (10, 10), and both the move and the release land at (90, 90), so
			' the drag covers an 80 by 80 area.
			Dim at As Integer = If(name = "OnMouseDown", 10, 90)
			GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, New Object() {New MouseEventArgs(MouseButtons.Left, 1, at, at, 0)})
		Next
		Dim rectangles As ArrayList = CType(form.GetType().GetField("m_rectangleList", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ArrayList)
		form.Close()
		Assert.Single(rectangles)
	End Sub

	<Fact>
	Public Sub ResizedMainFormRaisesResizeAndKeepsTheStatusBarAtTheBottom()
		Dim form As New LEAD.Samples.Windows.Forms.CS.MainForm()
		form.Show()
		Dim resized As Boolean = False
		AddHandler form.Resize, Sub(sender, e) resized = True
		form.ClientSize = New Drawing.Size(form.ClientSize.Width + 100, form.ClientSize.Height + 100)
		Assert.True(resized)
		Dim statusBar As Control = form.Controls("statusBar")
		Assert.Equal(form.ClientSize.Height, statusBar.Bottom)
		Assert.Equal(form.ClientSize.Width, statusBar.Width)
		form.Close()
	End Sub

	<Fact>
	Public Sub ColorDialogsTakeTheFormsCustomColors()
		Dim form As New LEAD.Samples.Windows.Forms.CS.MainForm()
		Dim dialog As New ColorDialog()
		dialog.CustomColors = CType(form.GetType().GetField("m_customColors", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), Integer())
		Assert.Equal(16, dialog.CustomColors.Length)
	End Sub
End Class
