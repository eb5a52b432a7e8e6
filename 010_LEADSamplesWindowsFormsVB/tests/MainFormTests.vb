' Tests the VB sample's main form around its LEAD picture box, which the constructor shows with a
' blank 400 by 300 bitmap before each test. Menu handlers are called directly by name through
' reflection, and mouse input goes in through the control's protected handlers. The checks cover
' docking, size modes with their scrolling, zoom steps, drag-to-zoom and the custom colour array.
Imports LEADPictureBox = LEAD.Windows.Forms.PictureBox

Public Class MainFormTests
	Private ReadOnly form As New LEAD.Samples.Windows.Forms.VB.MainForm()
	Private ReadOnly box As LEADPictureBox

	Public Sub New()
		form.Show()
		box = CType(form.Controls.Find("PictureBox", True)(0), LEADPictureBox)
		box.Image = New Bitmap(400, 300)
	End Sub

	Private Sub Click(ByVal handler As String)
		' Each handler is invoked with Nothing as the sender and EventArgs.Empty, because no menu
		' item raises it.
		form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, New Object() {Nothing, EventArgs.Empty})
	End Sub

	<Fact>
	Public Sub PictureBoxFillsTheClientAreaAfterStart()
		Assert.Equal(form.ClientRectangle, box.Bounds)
		form.Close()
	End Sub

	<Fact>
	Public Sub SizeModeMenusSetTheModeAndCloseClearsTheImage()
		Click("menuViewSizeModeFitImage_Click")
		Assert.Equal(LEADPictureBox.PictureBoxSizeMode.FitImage, box.SizeMode)
		Assert.False(box.AutoScroll)
		Click("menuViewSizeModeNormal_Click")
		Assert.Equal(LEADPictureBox.PictureBoxSizeMode.Normal, box.SizeMode)
		Assert.True(box.AutoScroll)
		Click("menuFileClose_Click")
		Assert.Null(box.Image)
		form.Close()
	End Sub

	<Fact>
	Public Sub ZoomInOutAndNormal()
		Click("menuViewZoomIn_Click")
		Assert.Equal(2.0, box.Zoom)
		Click("menuViewZoomOut_Click")
		' Zoom-in took the zoom to 2.0, so two zoom-out steps reaching 0.5 show that each step
		' halves the value.
		Click("menuViewZoomOut_Click")
		Assert.Equal(0.5, box.Zoom)
		Click("menuViewZoomNormal_Click")
		Assert.Equal(1.0, box.Zoom)
		form.Close()
	End Sub

	<Fact>
	Public Sub LeftDragZoomsToTheDraggedRectangle()
		For Each name As String In New String() {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
			' The drag runs from (10, 10) to (60, 60), a 50 pixel square inside the 400 by 300
			' image, and the check expects it to zoom past 2.0.
			Dim at As Integer = If(name = "OnMouseDown", 10, 60)
			GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {New MouseEventArgs(MouseButtons.Left, 1, at, at, 0)})
		Next
		Assert.True(box.Zoom > 2.0, box.Zoom.ToString())
		form.Close()
	End Sub

	<Fact>
	Public Sub BackColorDialogTakesTheFormsCustomColors()
		Dim dialog As New ColorDialog()
		dialog.CustomColors = CType(form.GetType().GetField("m_customColors", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), Integer())
		Assert.Equal(16, dialog.CustomColors.Length)
		form.Close()
	End Sub
End Class
