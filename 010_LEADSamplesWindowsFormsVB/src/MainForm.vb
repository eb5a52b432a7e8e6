Imports LEAD.Windows.Forms

''' <summary>
''' Main window of the viewer. Every menu action changes the picture box directly and then calls
''' UpdateMyMenu, so the menu state is always read back from the control rather than kept
''' separately.
''' </summary>
Public Class MainForm

	Public Sub New()
		MyBase.New

		'This call is required by the Windows Form Designer.
		InitializeComponent

		'Add any initialization after the InitializeComponent() call
	End Sub

	''' <summary>
	''' Windows Forms and the common file and colour dialogs need a single-threaded apartment on
	''' the UI thread.
	''' </summary>
	<STAThread()>
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New MainForm)
	End Sub

	Protected Overloads Overrides Sub OnLoad (ByVal e As EventArgs)
		m_title = "LEAD PictureBox Sample"
		Me.Text = m_title

		' This overrides the designer's None border, and it must come before UpdateMyMenu so
		' the Fixed3D item starts checked.
		PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		UpdateMyMenu
		PictureBox.Bounds = Me.ClientRectangle
	End Sub

	''' <summary>
	''' Rebuilds every check mark and visibility from the picture box's current properties. It
	''' is safe to call after any change, including when no image is loaded.
	''' </summary>
	Private Sub UpdateMyMenu()
		' True only while an image is loaded. Save, Close and their separator are hidden
		' otherwise, so the menu never offers to save an empty picture box.
		Dim imageExists As Boolean = Not (PictureBox.Image Is Nothing)

		menuFileSave.Visible = imageExists
		menuFileClose.Visible = imageExists
		menuFileSep2.Visible = imageExists

		menuControlBackErase.Checked = PictureBox.BackErase
		menuControlAutoRepaint.Checked = PictureBox.AutoRepaint
		menuControlAutoScroll.Checked = PictureBox.AutoScroll
		' Auto Scroll and Zoom only make sense in Normal size mode, so both are disabled in
		' the fitting and stretching modes.
		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal) Then
			menuControlAutoScroll.Enabled = True
		Else
			menuControlAutoScroll.Enabled = False
		End If

		If (PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None) Then
			menuControlBorderStyleNone.Checked = True
		Else
			menuControlBorderStyleNone.Checked = False
		End If
		If (PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle) Then
			menuControlBorderStyleFixedSingle.Checked = True
		Else
			menuControlBorderStyleFixedSingle.Checked = False
		End If
		If (PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D) Then
			menuControlBorderStyleFixed3D.Checked = True
		Else
			menuControlBorderStyleFixed3D.Checked = False
		End If

		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal) Then
			menuViewZoom.Enabled = True
		Else
			menuViewZoom.Enabled = False
		End If

		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal) Then
			menuViewSizeModeNormal.Checked = True
		Else
			menuViewSizeModeNormal.Checked = False
		End If
		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage) Then
			menuViewSizeModeStretchImage.Checked = True
		Else
			menuViewSizeModeStretchImage.Checked = False
		End If
		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.AutoSize) Then
			menuViewSizeModeAutoSize.Checked = True
		Else
			menuViewSizeModeAutoSize.Checked = False
		End If
		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.CenterImage) Then
			menuViewSizeModeCenterImage.Checked = True
		Else
			menuViewSizeModeCenterImage.Checked = False
		End If
		If (PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage) Then
			menuViewSizeModeFitImage.Checked = True
		Else
			menuViewSizeModeFitImage.Checked = False
		End If
	End Sub

	Protected Overloads Overrides Sub OnResize (ByVal e As EventArgs)
		' The picture box always fills the whole client area, replacing the designer's fixed
		' location and size.
		PictureBox.Bounds = Me.ClientRectangle
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click
		Dim dialog As OpenFileDialog = New OpenFileDialog()

		dialog.ShowReadOnly = False
		dialog.Filter = "Images|*.bmp;*.dib;*.jpeg;*.jpg;*.tif;*.tiff;*.gif;*.png|All Files|*.*"
		If (dialog.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
			' The old cursor is restored on both the success and failure paths, so a bad file
			' does not leave the wait cursor showing.
			Dim oldCursor As System.Windows.Forms.Cursor = Me.Cursor
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			Try
				' The Bitmap constructor throws for files it cannot read as images. The
				' handler below reports this, and the previous image stays displayed.
				Dim bitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(dialog.FileName)
				If Not PictureBox.Image Is Nothing Then PictureBox.Image.Dispose()
				PictureBox.Image = bitmap

				Me.Text = dialog.FileName + " - " + m_title

				UpdateMyMenu

				Me.Cursor = oldCursor
			Catch exc As Exception
				Me.Cursor = oldCursor
				MessageBox.Show(Me, exc.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Try
		End If
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSave.Click
		Dim dialog As SaveFileDialog = New SaveFileDialog()

		dialog.OverwritePrompt = True
		' This reselects the format chosen in the previous save.
		dialog.FilterIndex = m_filterIndex
		dialog.Filter = "Bitmap|*.bmp|JPEG|*.jpg|TIFF|*.tif|GIF|*.gif|PNG|*.png"
		If (dialog.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
			' Bmp is the fallback if the dialog returns an index outside 1 to 5.
			Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp

			m_filterIndex = dialog.FilterIndex
			' These cases follow the 1-based order of the filter string above, so Bitmap is 1
			' and PNG is 5. Reordering the filter requires reordering these cases.
			Select Case (m_filterIndex)
				Case 1
					format = System.Drawing.Imaging.ImageFormat.Bmp
				Case 2
					format = System.Drawing.Imaging.ImageFormat.Jpeg
				Case 3
					format = System.Drawing.Imaging.ImageFormat.Tiff
				Case 4
					format = System.Drawing.Imaging.ImageFormat.Gif
				Case 5
					format = System.Drawing.Imaging.ImageFormat.Png
			End Select

			Dim oldCursor As System.Windows.Forms.Cursor = Me.Cursor
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
			Try
				PictureBox.Image.Save(dialog.FileName, format)

				Me.Cursor = oldCursor
			Catch exc As Exception
				Me.Cursor = oldCursor
				MessageBox.Show(Me, exc.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Try
		End If
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileClose.Click
		' Clearing the image makes UpdateMyMenu hide Save and Close again.
		PictureBox.Image.Dispose()
		PictureBox.Image = Nothing
		Me.Text = m_title
		UpdateMyMenu
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExit.Click
		Me.Close
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuControlBackErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlBackErase.Click
		'
		' Set the BackErase property to toggle between erasing and not erasing the background.
		'
		PictureBox.BackErase = Not PictureBox.BackErase

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuControlAutoRepaint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlAutoRepaint.Click
		'
		' Set the AutoRepaint property to toggle between repainting and not repainting the image.
		'
		PictureBox.AutoRepaint = Not PictureBox.AutoRepaint

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuControlAutoScroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlAutoScroll.Click
		'
		' Set the AutoScroll property to toggle between having the image automatically scroll or not.
		'
		PictureBox.AutoScroll = Not PictureBox.AutoScroll

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	'
	' This is the event handler for a menu item.
	'
	Private Sub menuControlBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlBackColor.Click
		'
		' Set the back color of the picture box to a color chosen by the user.
		'
		Dim dialog As ColorDialog = New ColorDialog()

		dialog.AllowFullOpen = True
		dialog.AnyColor = True
		' The dialog works on a copy of the array, so it is read back afterwards; custom colours
		' the user defines persist for the life of the form.
		dialog.CustomColors = m_customColors
		dialog.Color = PictureBox.BackColor
		' On Cancel the back colour is left unchanged. No menu item depends on the colour, so
		' UpdateMyMenu is not called.
		If (dialog.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
			PictureBox.BackColor = dialog.Color
		End If
		m_customColors = dialog.CustomColors
	End Sub

	Private Sub menuControlBorderStyleNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlBorderStyleNone.Click
		'
		' Set the border style of the picture box to be None.
		'
		PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuControlBorderStyleFixedSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlBorderStyleFixedSingle.Click
		'
		' Set the border style of the picture box to be FixedSingle.
		'
		PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuControlBorderStyleFixed3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuControlBorderStyleFixed3D.Click
		'
		' Set the border style of the picture box to be Fixed3D.
		'
		PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomIn.Click
		'
		' Increase the zoom of the image.
		'
		PictureBox.Zoom *= 2.0

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomOut.Click
		'
		' Decrease the zoom of the image.
		'
		PictureBox.Zoom /= 2.0

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewZoomNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomNormal.Click
		'
		' Set the zoom of the image back to its normal scale.
		'
		PictureBox.Zoom = 1.0

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewSizeModeNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSizeModeNormal.Click
		'
		' Set the picture box size mode to be Normal.
		'
		PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewSizeModeStretchImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSizeModeStretchImage.Click
		'
		' Set the picture box size mode to be StretchImage.
		'
		PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewSizeModeAutoSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSizeModeAutoSize.Click
		'
		' Set the picture box size mode to be AutoSize.
		'
		PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.AutoSize

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewSizeModeCenterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSizeModeCenterImage.Click
		'
		' Set the picture box size mode to be CenterImage.
		'
		PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.CenterImage

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuViewSizeModeFitImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewSizeModeFitImage.Click
		'
		' Set the picture box size mode to be FitImage.
		'
		PictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage

		'
		' Update the menu to show the current state.
		'
		UpdateMyMenu
	End Sub

	Private Sub menuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpAbout.Click
		Dim dialog As AboutDialog = New AboutDialog

		dialog.ShowDialog(Me)
	End Sub

	''' <summary>
	''' This is set in OnLoad and used for the window title and as the caption of error message
	''' boxes.
	''' </summary>
	Private m_title As String
	''' <summary>
	''' This is the 1-based filter index of the last successful save dialog.
	''' </summary>
	Private m_filterIndex As Integer
	Private m_customColors As Integer() = New Integer(15) {}
End Class 'MainForm
