' Exercises the VB sample's image menu commands on a 40 by 30 bitmap whose top ten rows are red
' and whose other rows are blue. Commands run by invoking their private handlers through
' reflection. Commands that open modal dialogs are answered from an Application.Idle hook, which
' finds the newest open form and applies a scripted answer keyed by its type name. The form is
' closed in Dispose after each test.
Imports LEAD.Drawing.Imaging.ImageProcess
Imports LEADPictureBox = LEAD.Windows.Forms.PictureBox

Public Class MainFormTests
	Implements IDisposable

	Private ReadOnly form As New LEAD.Samples.Windows.Forms.VB.MainForm()
	Private ReadOnly box As LEADPictureBox

	Public Sub New()
		form.Show()
		box = CType(Find(form, "pictureBox"), LEADPictureBox)
		' Red rows 0 to 9 over blue rows 10 to 29 let the flip test tell top from bottom with two
		' pixels.
		Dim bitmap As New Bitmap(40, 30)
		Using graphics As Graphics = Graphics.FromImage(bitmap)
			graphics.Clear(Color.Blue)
			graphics.FillRectangle(Brushes.Red, 0, 0, 40, 10)
		End Using
		box.Image = bitmap
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Close()
	End Sub

	Private Shared Function Find(ByVal owner As Control, ByVal name As String) As Control
		Return owner.Controls.Find(name, True)(0)
	End Function

	Private Sub Click(ByVal handler As String)
		form.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, New Object() {Nothing, EventArgs.Empty})
	End Sub

	''' <summary>Runs a menu command and answers each modal window it brings up with the answer
	''' given for that window's type; returns the types in the order they came up.</summary>
	Private Function Answering(ByVal handler As String, ByVal answers As Dictionary(Of String, Action(Of Form))) As List(Of String)
		Dim seen As New List(Of String)
		' Holds the last answered form, so the same dialog is not answered again while it is still
		' closing.
		Dim answered As Form = Nothing
		Dim idle As EventHandler = Sub(sender, e)
			' The last entry in OpenForms is taken as the active modal window, and the main form
			' and forms with no scripted answer are left alone.
			Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
			If top.Visible AndAlso top IsNot form AndAlso top IsNot answered AndAlso answers.ContainsKey(top.GetType().Name) Then
				answered = top
				seen.Add(top.GetType().Name)
				answers(top.GetType().Name)(top)
			End If
		End Sub
		' Idle is raised inside each dialog's modal loop, which is how the answers run while Click
		' is still blocked inside the handler.
		AddHandler Application.Idle, idle
		Try
			Click(handler)
		Finally
			' Removing the hook in Finally keeps a failing handler from leaving it active for
			' later tests.
			RemoveHandler Application.Idle, idle
		End Try
		Return seen
	End Function

	Private Shared Function Enter(ByVal ParamArray namesAndTexts As String()) As Action(Of Form)
		Return Sub(dialog)
			' Arguments come in pairs of control name and then text, so Enter("TextBox1", "20",
			' "TextBox2", "15") fills two boxes before pressing OK.
			For i As Integer = 0 To namesAndTexts.Length - 1 Step 2
				Find(dialog, namesAndTexts(i)).Text = namesAndTexts(i + 1)
			Next
			CType(Find(dialog, "buttonOk"), Button).PerformClick()
		End Sub
	End Function

	Private Shared Function Pick(ByVal entry As String) As Action(Of Form)
		Return Sub(dialog)
			CType(Find(dialog, "ComboBox1"), ComboBox).SelectedItem = entry
			CType(Find(dialog, "buttonOk"), Button).PerformClick()
		End Sub
	End Function

	Private Sub AssertAppliesFilter(ByVal handler As String, ByVal entry As String, ByVal type As SpatialFilter.Type)
		Dim before As Image = box.Image
		Dim filter As New SpatialFilter()
		filter.SetType(type)
		Dim answers As New Dictionary(Of String, Action(Of Form))
		answers("GradientDialog") = Pick(entry)
		Answering(handler, answers)
		' The expected image is computed from the saved original, because box.Image now holds the
		' command's result.
		Dim expected As Bitmap = CType(New ImageProcessing().Spatial(before, filter, Nothing), Bitmap)
		For y As Integer = 0 To expected.Height - 1
			For x As Integer = 0 To expected.Width - 1
				Assert.Equal(expected.GetPixel(x, y).ToArgb(), Pixel(x, y))
			Next
		Next
		box.Image = before
	End Sub

	Private Function Pixel(ByVal x As Integer, ByVal y As Integer) As Integer
		Return CType(box.Image, Bitmap).GetPixel(x, y).ToArgb()
	End Function

	<Fact>
	Public Sub CancelSitsInTheBottomRightCornerAfterStart()
		Dim cancel As Control = Find(form, "buttonCancel")
		Assert.Equal(form.ClientSize, New Size(cancel.Right, cancel.Bottom))
	End Sub

	<Fact>
	Public Sub FlipTurnsTheImageUpsideDown()
		Click("menuImageFlip_Click")
		Assert.Equal(Color.Blue.ToArgb(), Pixel(0, 0))
		Assert.Equal(Color.Red.ToArgb(), Pixel(0, 29))
	End Sub

	<Fact>
	Public Sub ResizeTakesTheSizeFromItsDialog()
		Dim answers As New Dictionary(Of String, Action(Of Form))
		answers("ResizeDialog") = Enter("TextBox1", "20", "TextBox2", "15")
		Answering("menuImageResize_Click", answers)
		Assert.Equal(New Size(20, 15), box.Image.Size)
	End Sub

	<Fact>
	Public Sub InvertChangesEveryColour()
		Click("menuColorInvert_Click")
		' Inverting red (255, 0, 0) gives (0, 255, 255) at the top-left pixel.
		Assert.Equal(Color.FromArgb(0, 255, 255).ToArgb(), Pixel(0, 0))
	End Sub

	<Fact>
	Public Sub ValueOutOfRangeIsRefusedAndKeepsTheImage()
		Dim before As Image = box.Image
		Dim answers As New Dictionary(Of String, Action(Of Form))
		' 101 is one above the 0 to 100 noise level range, so OK should be refused with a warning
		' box.
		answers("AddNoiseDialog") = Enter("TextBox1", "101")
		answers("MessageBoxForm") = Sub(message) message.Close()
		Dim seen As List(Of String) = Answering("menuImageEffectsAddNoise_Click", answers)
		Assert.Contains("MessageBoxForm", seen)
		Assert.Same(before, box.Image)
	End Sub

	<Fact>
	Public Sub CancelStopsTheRunningCommand()
		Dim before As Image = box.Image
		Dim processing As ImageProcessing = CType(form.GetType().GetField("m_imageProcessing", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), ImageProcessing)
		' Cancelling from inside the progress callback at 50 percent checks that the command stops
		' midway, keeps the image and leaves the progress bar at zero.
		AddHandler processing.OnProgress, Sub(sender, e) If e.Percentage = 50 Then Click("buttonCancel_Click")
		Click("menuColorInvert_Click")
		Assert.Same(before, box.Image)
		Assert.Equal(0, CType(Find(form, "progressBar"), ProgressBar).Value)
	End Sub

	<Fact>
	Public Sub GradientAndLineSegmentEntriesApplyTheFiltersTheyName()
		Using graphics As Graphics = Graphics.FromImage(box.Image)
			graphics.FillEllipse(Brushes.Yellow, 5, 3, 20, 22)
		End Using
		AssertAppliesFilter("menuImageSpatialFiltersGradient_Click", "North", SpatialFilter.Type.GradientN)
		AssertAppliesFilter("menuImageSpatialFiltersLineSegment_Click", "Horizontal", SpatialFilter.Type.LineSegmentHorizontal)
	End Sub

	<Fact>
	Public Sub AboutOpensTheAboutDialog()
		Dim answers As New Dictionary(Of String, Action(Of Form))
		answers("AboutDialog") = Sub(dialog) dialog.Close()
		Assert.Equal(New String() {"AboutDialog"}, Answering("menuHelpAbout_Click", answers))
	End Sub
End Class
