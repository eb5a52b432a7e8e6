' Main window of a Windows Forms sample that opens a picture file, shows it in a LEAD picture box,
' runs one image-processing command at a time on it through a single ImageProcessing object, and
' saves the result. Each menu handler may first collect parameters from a small dialog. It then
' brackets the call with StartImageProcessing and EndImageProcessing and swaps in the returned
' image when there is one. While a command runs, the OnProgress callback pumps messages so the
' Cancel button can set m_cancelProgress, and the callback turns that flag into a cancel request.
' UpdateMyMenu has to run after every change to the image or the size mode so the menus match that
' state.
Imports LEAD.Drawing.Imaging.ImageProcess

Partial Public Class MainForm
    ''' <summary>
    ''' Base caption, set in Load. It is the window title, the suffix after a file name, and the
    ''' caption of every error message box.
    ''' </summary>
    Private m_title As String
    ''' <summary>
    ''' One processor shared by every command and created with the form, so Load can attach the
    ''' progress handler to it exactly once. The menu handlers call it directly.
    ''' </summary>
    Private m_imageProcessing As New ImageProcessing()
    ''' <summary>
    ''' Cancel request flag. buttonCancel_Click sets it, and OnImageProcessingProgress clears it
    ''' while the bar reads 0 or 1 and otherwise turns it into e.Canceled. Load starts it at True.
    ''' </summary>
    Private m_cancelProgress As Boolean
    ''' <summary>
    ''' The save dialog's 1-based filter index, kept between saves so the format chosen last is
    ''' offered again. Load sets it to 1, the Bitmap entry.
    ''' </summary>
    Private m_filterIndex As Integer
    ''' <summary>
    ''' False only between StartImageProcessing and EndImageProcessing. OnClosing refuses to close
    ''' the form while it is False.
    ''' </summary>
    Private m_canClose As Boolean

    ''' <summary>
    ''' Designer controls exist only after InitializeComponent, so all runtime setup waits for
    ''' MainForm_Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '''<summary>
    '''	The main entry point for the application.
    '''</summary>
    <STAThread()> Shared Sub Main()
        ' Runs the message loop until this form closes. The STAThread attribute on Main gives the
        ' thread the single-threaded apartment that Windows Forms and its common dialogs require.
        Application.Run(New MainForm())
    End Sub

    ''' <summary>
    ''' Finishes the setup the designer does not do: the caption, the picture box border, the
    ''' progress hook and the starting flags, followed by menu state and layout.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_title = "LEAD ImageProcessing Sample"
        Me.Text = m_title

        pictureBox.BorderStyle = BorderStyle.Fixed3D

        ' add OnImageProcessingProgress function as a handler to the OnProgress event 
        AddHandler m_imageProcessing.OnProgress, AddressOf Me.OnImageProcessingProgress

        ' No command is running yet, so Cancel starts disabled until StartImageProcessing enables
        ' it.
        buttonCancel.Enabled = False
        ' Starting at True does no harm, because the progress callback clears the flag while the
        ' bar reads 0 or 1, which is where the bar stands when any command begins.
        m_cancelProgress = True
        ' Matches the first save filter, Bitmap.
        m_filterIndex = 1
        m_canClose = True

        ' With no image loaded, this hides Save, Close, the separator and the Image and Color
        ' menus, and disables Zoom.
        UpdateMyMenu()
        ' Called directly because the controls must be laid out before any real Resize event
        ' arrives. Passing Me and EventArgs.Empty mimics such an event.
        MainForm_Resize(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Raised by m_imageProcessing as a command advances. The order of steps matters: pump
    ''' messages, clear a stale cancel at the start, show the percentage, reset at 100, then pass on
    ''' any pending cancel.
    ''' </summary>
    Private Sub OnImageProcessingProgress(ByVal sender As Object, ByVal e As ProgressEventArgs)
        ' Lets queued window messages run in the middle of the command. This is what allows a
        ' Cancel click to reach buttonCancel_Click and the bar to repaint before the command
        ' returns.
        Application.DoEvents()

        ' A bar at 0 or 1 marks the start of a command, because every finish or cancel puts it
        ' back to 0. Clearing the flag here drops the True left by Load or by an earlier cancel,
        ' and a Cancel click that lands while the bar still reads 0 or 1 is cleared the same way.
        If ProgressBar.Value <= 1 Then
            m_cancelProgress = False
        End If

        ' Takes e.Percentage as is, so the value must lie within the bar's Minimum to Maximum
        ' range, or setting Value throws.
        ProgressBar.Value = e.Percentage

        ' At 100 the bar returns to 0, for example 37, 80, 100 and then 0. The next command
        ' therefore starts from the state that the reset check above looks for.
        If ProgressBar.Value >= 100 Then
            ProgressBar.Value = 0
        End If

        ' Setting e.Canceled asks the processor to stop. The bar goes back to 0 so the first
        ' callback of the next command clears the flag again.
        If m_cancelProgress Then
            e.Canceled = True
            ProgressBar.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Derives visibility, enabled state and check marks from two facts only: whether pictureBox
    ''' holds an image, and its SizeMode. Hiding the Image and Color menus when there is no image is
    ''' what keeps their handlers from running on Nothing, since they read pictureBox.Image without
    ''' a check.
    ''' </summary>
    Private Sub UpdateMyMenu()
        Dim imageExists As Boolean = (Not (pictureBox.Image Is Nothing))

        menuFileSave.Visible = imageExists
        menuFileClose.Visible = imageExists
        menuFileSep2.Visible = imageExists

        menuViewZoom.Enabled = imageExists

        ' Zoom applies only in Normal mode. For example, an image shown in StretchImage mode
        ' leaves Zoom disabled, and with no image Zoom is disabled whatever the mode.
        If menuViewZoom.Enabled And pictureBox.SizeMode <> LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal Then
            menuViewZoom.Enabled = False
        End If

        ' Exactly one of the three mode items is checked when SizeMode is Normal, StretchImage or
        ' AutoSize. Any other mode leaves all three unchecked.
        If pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal Then
            menuViewModeNormal.Checked = True
        Else
            menuViewModeNormal.Checked = False
        End If

        If pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage Then
            menuViewModeStretch.Checked = True
        Else
            menuViewModeStretch.Checked = False
        End If

        If pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.AutoSize Then
            menuViewModeFit.Checked = True
        Else
            menuViewModeFit.Checked = False
        End If

        menuImage.Visible = imageExists

        menuColor.Visible = imageExists
    End Sub

    ''' <summary>
    ''' Lays out the three controls by hand: the picture box fills the top, and the progress bar and
    ''' Cancel button share a bottom strip as tall as the button. For a client area of 800 x 600 and
    ''' a 75 x 23 button, the button goes to (725, 577), the bar to (0, 577) at 725 x 23, and the
    ''' picture box to (0, 0) at 800 x 577.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        buttonCancel.Left = Me.ClientRectangle.Width - buttonCancel.Width
        buttonCancel.Top = Me.ClientRectangle.Height - buttonCancel.Height

        ProgressBar.Left = 0
        ProgressBar.Top = Me.ClientRectangle.Height - ProgressBar.Height
        ' The bar's width leaves exactly the button's width on the right, so the two never
        ' overlap.
        ProgressBar.Width = Me.ClientRectangle.Width - buttonCancel.Width
        ' The bar takes the button's height so the bottom strip has a single height.
        ProgressBar.Height = buttonCancel.Height

        pictureBox.Left = 0
        pictureBox.Top = 0
        pictureBox.Width = Me.ClientRectangle.Width
        ' The picture box ends where the bottom strip begins.
        pictureBox.Height = Me.ClientRectangle.Height - buttonCancel.Height
    End Sub

    ''' <summary>
    ''' Derives Cancel from m_canClose, so every close request routed through here is refused while
    ''' a command runs. This includes the Me.Close call from menuFileExit.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = Not (m_canClose)
    End Sub

    ''' <summary>
    ''' Only raises the flag. The command stops at its next progress callback, where
    ''' OnImageProcessingProgress passes the request on. The button is enabled only while a command
    ''' runs.
    ''' </summary>
    Private Sub buttonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonCancel.Click
        m_cancelProgress = True
    End Sub

    ''' <summary>
    ''' Must come before each processing call and be paired with EndImageProcessing. It blocks
    ''' closing and disables the four top-level menus, so no second command or file action can start
    ''' while DoEvents pumps messages. It also enables Cancel.
    ''' </summary>
    Private Sub StartImageProcessing()
        m_canClose = False

        menuFile.Enabled = False
        menuView.Enabled = False
        menuImage.Enabled = False
        menuColor.Enabled = False

        buttonCancel.Enabled = True
    End Sub

    ''' <summary>
    ''' Undoes StartImageProcessing step by step. Handlers call it after a Try block that catches
    ''' every Exception, so it runs after both success and failure.
    ''' </summary>
    Private Sub EndImageProcessing()
        m_canClose = True

        menuFile.Enabled = True
        menuView.Enabled = True
        menuImage.Enabled = True
        menuColor.Enabled = True

        buttonCancel.Enabled = False
    End Sub

#Region "File Menu"
    ''' <summary>
    ''' Loads the picked file into a Bitmap and shows it, disposing the previous image, then updates
    ''' the caption and the menus.
    ''' </summary>
    Private Sub menuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileOpen.Click
        Dim openDialog As New OpenFileDialog()
        openDialog.ShowReadOnly = False
        ' The first filter lists common raster extensions. All Files lets any file be tried, and
        ' one that cannot be read surfaces as the exception handled below.
        openDialog.Filter = "Images|*.bmp;*.dib;*.jpeg;*.jpg;*.tif;*.tiff;*.gif;*.png|All Files|*.*"

        If (openDialog.ShowDialog() = DialogResult.OK) Then
            ' Kept so the cursor can be restored on both the success path and the error path.
            Dim browseCursor As Cursor = Me.Cursor()

            Me.Cursor = Cursors.WaitCursor

            Try

                ' A Bitmap built from a path keeps that file open for as long as the Bitmap
                ' lives, so the image it replaces is disposed.
                Dim image As New Bitmap(openDialog.FileName)

                ' Disposing only after the new Bitmap is built means a file that fails to load
                ' leaves the current image shown and usable.
                If Not pictureBox.Image Is Nothing Then pictureBox.Image.Dispose()
                pictureBox.Image = image
                ' The caption becomes the full chosen path, then " - ", then m_title.
                Me.Text = openDialog.FileName + " - " + m_title
                ' Makes Save, Close, Zoom and the Image and Color menus available now that an
                ' image exists.
                UpdateMyMenu()

                Me.Cursor = browseCursor

            Catch ex As Exception
                Me.Cursor = browseCursor
                ' Shown with the form as owner. The picture box keeps whatever it held before.
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the shown image in the format of the filter the user picked. The format follows the
    ''' filter index, not the typed extension, so a file named a.png saved under the JPEG filter
    ''' holds JPEG data.
    ''' </summary>
    Private Sub menuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileSave.Click
        Dim saveDialog As New SaveFileDialog()
        saveDialog.OverwritePrompt = True
        ' Reopens on the format used last time.
        saveDialog.FilterIndex = m_filterIndex
        saveDialog.Filter = "Bitmap|*.bmp|JPEG|*.jpg|TIFF|*.tif|GIF|*.gif|PNG|*.png"

        If (saveDialog.ShowDialog() = DialogResult.OK) Then
            ' Bmp stays as the fallback for any index outside 1 to 5.
            Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp
            ' Stored before the save, so the next dialog opens on this format even if writing
            ' fails.
            m_filterIndex = saveDialog.FilterIndex

            Select Case m_filterIndex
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

            Dim saveCursor As Cursor = Me.Cursor()

            Me.Cursor = Cursors.WaitCursor

            Try
                ' Any save error is caught below and shown, and the displayed image is left as it
                ' was.
                pictureBox.Image.Save(saveDialog.FileName(), format)
                Me.Cursor = saveCursor

            Catch ex As Exception
                Me.Cursor = saveCursor
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reachable only while an image exists, because UpdateMyMenu hides this item otherwise.
    ''' Disposing first releases the image's resources, and clearing the reference afterwards stops
    ''' the picture box from drawing a disposed image.
    ''' </summary>
    Private Sub menuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileClose.Click
        pictureBox.Image.Dispose()
        pictureBox.Image = Nothing
        Me.Text = m_title
        ' Hides Save, Close and the Image and Color menus again and disables Zoom.
        UpdateMyMenu()
    End Sub

    Private Sub menuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileExit.Click
        ' Goes through OnClosing, so Exit is refused while a command runs. The File menu is
        ' disabled at that time in any case.
        Me.Close()
    End Sub

#End Region

#Region "View Menu"
    Private Sub menuViewZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomIn.Click
        ' Each click doubles the zoom, for example 1 to 2 to 4. The Zoom submenu is enabled only
        ' in Normal size mode with an image loaded.
        pictureBox.Zoom *= 2
        UpdateMyMenu()
    End Sub

    Private Sub menuViewZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomOut.Click
        ' Halves the zoom, the inverse of Zoom In.
        pictureBox.Zoom /= 2
        UpdateMyMenu()
    End Sub

    Private Sub menuViewZoomNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewZoomNormal.Click
        ' Returns to a zoom of 1, the unscaled view.
        pictureBox.Zoom = 1
        UpdateMyMenu()
    End Sub

    Private Sub menuViewModeNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewModeNormal.Click
        ' Each mode item sets SizeMode and then calls UpdateMyMenu, which moves the check mark and
        ' enables or disables Zoom.
        pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal
        UpdateMyMenu()
    End Sub

    Private Sub menuViewModeStretch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewModeStretch.Click
        pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.StretchImage
        UpdateMyMenu()
    End Sub

    Private Sub menuViewModeFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewModeFit.Click
        ' The Fit item maps to AutoSize, not to a stretching mode.
        pictureBox.SizeMode = LEAD.Windows.Forms.PictureBox.PictureBoxSizeMode.AutoSize
        UpdateMyMenu()
    End Sub

#End Region

#Region "Help Menu"
    Private Sub menuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHelpAbout.Click
        ' Shown modally with this form as owner.
        Dim dialog As New AboutDialog()
        dialog.ShowDialog(Me)
    End Sub

#End Region

#Region "Image Menu"
    ''' <summary>
    ''' Pattern shared by every command below: StartImageProcessing, call the processor on the
    ''' current image, show the result only when it is not Nothing, report any exception, then
    ''' EndImageProcessing. A Nothing result leaves the shown image unchanged.
    ''' </summary>
    Private Sub menuImageFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageFlip.Click
        StartImageProcessing()

        Try
            Dim newImage As Image = m_imageProcessing.Flip(pictureBox.Image, Nothing)

            If (Not newImage Is Nothing) Then
                ' The returned image takes the place of the shown one. Refresh forces an immediate
                ' repaint rather than waiting for the next paint message.
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            ' The Try catches every Exception, so control always reaches EndImageProcessing and
            ' the menus are enabled again.
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageReverse.Click
        StartImageProcessing()

        Try
            ' Same pattern as Flip, calling Reverse.
            Dim newImage As Image = m_imageProcessing.Reverse(pictureBox.Image, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageRotate90Clockwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageRotate90Clockwise.Click
        StartImageProcessing()

        Try
            ' The angle is passed scaled by 100, here 90 * 100 = 9000. The fixed rotations pass
            ' True in the argument that Rotate Any Angle fills from the dialog's resize choice,
            ' and use white as the fill colour.
            Dim newImage As Image = m_imageProcessing.Rotate(pictureBox.Image, 90 * 100, _
                ImageProcessing.SizeFlags.NotResize, True, Color.White, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageRotate180Clockwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageRotate180Clockwise.Click
        StartImageProcessing()

        Try
            ' 180 * 100 = 18000, with the same size flag, True and white fill as the 90 degree
            ' item.
            Dim newImage As Image = m_imageProcessing.Rotate(pictureBox.Image, 180 * 100, _
                ImageProcessing.SizeFlags.NotResize, True, Color.White, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageRotate270Clockwise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageRotate270Clockwise.Click
        StartImageProcessing()

        Try
            ' 270 * 100 = 27000, again with the same flag, True and white fill.
            Dim newImage As Image = m_imageProcessing.Rotate(pictureBox.Image, 270 * 100, _
            ImageProcessing.SizeFlags.NotResize, True, Color.White, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageRotateAnyAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageRotateAnyAngle.Click
        ' RotateDialog acts as a data holder: its public fields are preset before it is shown and
        ' read back after OK. Cancelling the dialog skips processing entirely, so nothing is
        ' disabled.
        Dim dialog As New RotateDialog()

        dialog.m_mode = RotateDialog.Mode.Rotate
        dialog.m_angle = 0
        dialog.m_resize = False
        dialog.m_backColor = Color.White

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' An entered angle of 45 is passed as 4500. The resize choice and back colour come
                ' straight from the dialog.
                Dim newImage As Image = m_imageProcessing.Rotate(pictureBox.Image, dialog.m_angle * 100, _
                    ImageProcessing.SizeFlags.NotResize, dialog.m_resize, dialog.m_backColor, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageShear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageShear.Click
        ' Same RotateDialog and presets, in Shear mode. Shear takes the scaled angle, the resize
        ' choice and the colour, but no SizeFlags.
        Dim dialog As New RotateDialog()

        dialog.m_mode = RotateDialog.Mode.Shear
        dialog.m_angle = 0
        dialog.m_resize = False
        dialog.m_backColor = Color.White

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' As with rotation, an angle of 15 is passed as 1500.
                Dim newImage As Image = m_imageProcessing.Shear(pictureBox.Image, dialog.m_angle * 100, _
                    dialog.m_resize, dialog.m_backColor, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageDeskew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageDeskew.Click
        ' Runs with no dialog, passing white as the colour and a local angle that starts at 0.
        StartImageProcessing()

        Try
            Dim angle As Integer = 0
            Dim newImage As Image = m_imageProcessing.Deskew(pictureBox.Image, angle, Color.White, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuImageAutoTrim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageAutoTrim.Click
        ' AutoTrimDialog carries one integer in m_threshold, preset here to 64, and m_mode says
        ' which command it is shown for. The same dialog serves most of the single-value commands
        ' below.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.AutoTrim
        dialog.m_threshold = 64

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' The threshold is passed unscaled.
                Dim newImage As Image = m_imageProcessing.AutoTrim(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts at the current image size, which is why this needs an image. Resize,
    ''' Resample and Bicubic Resize differ only in SizeFlags: NotResize, Resample and Smooth.
    ''' </summary>
    Private Sub menuImageResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageResize.Click
        Dim dialog As New ResizeDialog()

        dialog.m_mode = ResizeDialog.Mode.Resize
        dialog.m_width = pictureBox.Image.Width
        dialog.m_height = pictureBox.Image.Height

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' The width and height read back from the dialog are passed unscaled.
                Dim newImage As Image = m_imageProcessing.Size(pictureBox.Image, dialog.m_width, dialog.m_height, _
                    ImageProcessing.SizeFlags.NotResize, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' Same as Resize but with SizeFlags.Resample.
    ''' </summary>
    Private Sub menuImageResample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageResample.Click
        Dim dialog As New ResizeDialog()

        dialog.m_mode = ResizeDialog.Mode.Resample
        dialog.m_width = pictureBox.Image.Width
        dialog.m_height = pictureBox.Image.Height

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Size(pictureBox.Image, dialog.m_width, dialog.m_height, _
                    ImageProcessing.SizeFlags.Resample, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' Same as Resize but with SizeFlags.Smooth.
    ''' </summary>
    Private Sub menuImageBicubicResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageBicubicResize.Click
        Dim dialog As New ResizeDialog()

        dialog.m_mode = ResizeDialog.Mode.BicubicResize
        dialog.m_width = pictureBox.Image.Width
        dialog.m_height = pictureBox.Image.Height

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Size(pictureBox.Image, dialog.m_width, dialog.m_height, _
                    ImageProcessing.SizeFlags.Smooth, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If

    End Sub

    Private Sub menuImageEffectsPosterize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsPosterize.Click
        ' Same dialog in Posterize mode, preset to 2. The value is passed unscaled.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Posterize
        dialog.m_threshold = 2

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Posterize(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageEffectsMosaic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsMosaic.Click
        ' Same dialog in Mosaic mode, preset to 2. The value is passed unscaled.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Mosaic
        dialog.m_threshold = 2

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Mosaic(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageEffectsAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsAverage.Click
        ' Same dialog in Average mode, preset to 3. The value is passed unscaled.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Average
        dialog.m_threshold = 3

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try

                Dim newImage As Image = m_imageProcessing.Average(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageEffectsMedian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsMedian.Click
        ' Same dialog in Median mode, preset to 3. The value is passed unscaled.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Median
        dialog.m_threshold = 3

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try

                Dim newImage As Image = m_imageProcessing.Median(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog in Sharpen mode, preset to 0. The value is passed unscaled.
    ''' </summary>
    Private Sub menuImageEffectsSharpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsSharpen.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Sharpen
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Sharpen(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' The dialog's m_channel index picks the channel: 1 Red, 2 Green, 3 Blue, and 0 or any
    ''' other value RGB.
    ''' </summary>
    Private Sub menuImageEffectsAddNoise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsAddNoise.Click
        Dim dialog As New AddNoiseDialog()

        dialog.m_mode = AddNoiseDialog.Mode.AddNoise
        ' Level and channel both start at 0, so a dialog accepted with these values left unchanged
        ' gives level 0 on the RGB channel.
        dialog.m_level = 0
        dialog.m_channel = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim channel As ImageProcessing.Channel

                Select Case dialog.m_channel
                    Case 1
                        channel = ImageProcessing.Channel.Red
                    Case 2
                        channel = ImageProcessing.Channel.Green
                    Case 3
                        channel = ImageProcessing.Channel.Blue
                    Case Else
                        channel = ImageProcessing.Channel.RGB
                End Select

                ' The level is passed as read from the dialog, unscaled.
                Dim newImage As Image = m_imageProcessing.AddNoise(pictureBox.Image, dialog.m_level, channel, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageEffectsEmboss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsEmboss.Click
        ' Reuses AddNoiseDialog. m_level carries the number passed to Emboss, preset to 500, and
        ' m_channel carries a direction index rather than a channel.
        Dim dialog As New AddNoiseDialog()

        dialog.m_mode = AddNoiseDialog.Mode.Emboss
        dialog.m_level = 500
        dialog.m_channel = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim direction As ImageProcessing.Direction

                ' Indexes 1 to 7 run East, NorthEast, North, NorthWest, West, SouthWest, South.
                ' 0, the starting value, and anything above 7 fall to SouthEast.
                Select Case dialog.m_channel
                    Case 1
                        direction = ImageProcessing.Direction.East
                    Case 2
                        direction = ImageProcessing.Direction.NorthEast
                    Case 3
                        direction = ImageProcessing.Direction.North
                    Case 4
                        direction = ImageProcessing.Direction.NorthWest
                    Case 5
                        direction = ImageProcessing.Direction.West
                    Case 6
                        direction = ImageProcessing.Direction.SouthWest
                    Case 7
                        direction = ImageProcessing.Direction.South
                    Case Else
                        direction = ImageProcessing.Direction.SouthEast
                End Select

                ' Emboss takes the direction before the level.
                Dim newImage As Image = m_imageProcessing.Emboss(pictureBox.Image, direction, dialog.m_level, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageEffectsOilify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageEffectsOilify.Click
        ' Same AutoTrimDialog in Oilify mode, preset to 3. The value is passed unscaled.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Oilify
        dialog.m_threshold = 3

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Oilify(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersGradient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersGradient.Click
        ' GradientDialog returns a choice index in m_filterValue, and each spatial handler maps
        ' that index to a SpatialFilter type and runs Spatial. No preset is set here, so the
        ' dialog's own starting value applies.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Gradient
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                ' A fresh filter is made for each run, and SetType picks its type before it goes
                ' to Spatial.
                Dim filter As New SpatialFilter()
                ' 0 to 6 run clockwise from North, as the dialog lists them. Any other value
                ' gives NorthWest.
                Select Case dialog.m_filterValue
                    Case 0
                        filter.SetType(SpatialFilter.Type.GradientN)
                    Case 1
                        filter.SetType(SpatialFilter.Type.GradientNE)
                    Case 2
                        filter.SetType(SpatialFilter.Type.GradientE)
                    Case 3
                        filter.SetType(SpatialFilter.Type.GradientSE)
                    Case 4
                        filter.SetType(SpatialFilter.Type.GradientS)
                    Case 5
                        filter.SetType(SpatialFilter.Type.GradientSW)
                    Case 6
                        filter.SetType(SpatialFilter.Type.GradientW)
                    Case Else
                        filter.SetType(SpatialFilter.Type.GradientNW)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersLaplacian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersLaplacian.Click
        ' Indexes 1 to 5 pick Cross, Diamond, LargeCross, Small and Square. 0 and any other value
        ' give Large.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Laplacian
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                Dim filter As New SpatialFilter()
                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(SpatialFilter.Type.LaplacianCross)
                    Case 2
                        filter.SetType(SpatialFilter.Type.LaplacianDiamond)
                    Case 3
                        filter.SetType(SpatialFilter.Type.LaplacianLargeCross)
                    Case 4
                        filter.SetType(SpatialFilter.Type.LaplacianSmall)
                    Case 5
                        filter.SetType(SpatialFilter.Type.LaplacianSquare)
                    Case Else
                        filter.SetType(SpatialFilter.Type.LaplacianLarge)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersSobel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersSobel.Click
        ' Only index 1 selects vertical. 0 or anything else gives horizontal.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Sobel
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                Dim filter As New SpatialFilter()

                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(SpatialFilter.Type.SobelVertical)
                    Case Else
                        filter.SetType(SpatialFilter.Type.SobelHorizontally)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersPrewitt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersPrewitt.Click
        ' Same mapping as Sobel: 1 gives vertical, and any other value horizontal.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Prewitt
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                Dim filter As New SpatialFilter()

                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(SpatialFilter.Type.PrewittVertical)
                    Case Else
                        filter.SetType(SpatialFilter.Type.PrewittHorizontally)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersShiftAndDifference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersShiftAndDifference.Click
        ' 1 gives vertical and 2 horizontal. 0 and any other value give diagonal.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.ShiftAndDifference
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                Dim filter As New SpatialFilter()

                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(SpatialFilter.Type.ShiftAndDiffVertical)
                    Case 2
                        filter.SetType(SpatialFilter.Type.ShiftAndDiffHorizontal)
                    Case Else
                        filter.SetType(SpatialFilter.Type.ShiftAndDiffDiagonal)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageSpatialFiltersLineSegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageSpatialFiltersLineSegment.Click
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.LineSegment
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image
                Dim filter As New SpatialFilter()

                ' 0 gives horizontal, 1 vertical, 2 the left-to-right variant, and anything else the right-to-left
                ' variant.
                Select Case dialog.m_filterValue
                    Case 0
                        filter.SetType(SpatialFilter.Type.LineSegmentHorizontal)
                    Case 1
                        filter.SetType(SpatialFilter.Type.LineSegmentVertical)
                    Case 2
                        filter.SetType(SpatialFilter.Type.LineSegmentLeftToRight)
                    Case Else
                        filter.SetType(SpatialFilter.Type.LineSegmentRightToLeft)
                End Select

                newImage = m_imageProcessing.Spatial(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    ''' <summary>
    ''' Uses Binary rather than Spatial. 1 to 3 pick VerticalEdge1, VerticalEdge2 and Edge;
    ''' anything else gives the 3x3 square B3_3.
    ''' </summary>
    Private Sub menuImageBinaryFiltersErosion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageBinaryFiltersErosion.Click
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Erosion
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim filter As New BinaryFilter()

                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(BinaryFilter.Type.VerticalEdge1)
                    Case 2
                        filter.SetType(BinaryFilter.Type.VerticalEdge2)
                    Case 3
                        filter.SetType(BinaryFilter.Type.Edge)
                    Case Else
                        filter.SetType(BinaryFilter.Type.B3_3)
                End Select

                Dim newImage As Image = m_imageProcessing.Binary(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageBinaryFiltersDilation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageBinaryFiltersDilation.Click
        ' Same BinaryFilter path as Erosion, but indexes 1 to 3 pick Thin, Thick and Shrink, and
        ' any other value gives Spur.
        Dim dialog As New GradientDialog()

        dialog.m_mode = GradientDialog.Mode.Dilation
        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim filter As New BinaryFilter()

                Select Case dialog.m_filterValue
                    Case 1
                        filter.SetType(BinaryFilter.Type.Thin)
                    Case 2
                        filter.SetType(BinaryFilter.Type.Thick)
                    Case 3
                        filter.SetType(BinaryFilter.Type.Shrink)
                    Case Else
                        filter.SetType(BinaryFilter.Type.Spur)
                End Select

                Dim newImage As Image = m_imageProcessing.Binary(pictureBox.Image, filter, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageBinaryFiltersMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageBinaryFiltersMax.Click
        ' Listed under Binary Filters, yet it calls Max with the dialog value, preset to 3, rather
        ' than Binary.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Max
        dialog.m_threshold = 3

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Max(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuImageBinaryFiltersMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImageBinaryFiltersMin.Click
        ' Mirror of Max: calls Min with the dialog value, preset to 3.
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Min
        dialog.m_threshold = 3

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Min(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

#End Region

#Region "Color Menu"
    ''' <summary>
    ''' Runs with no dialog, using the same Start, call, replace, End pattern.
    ''' </summary>
    Private Sub menuColorInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorInvert.Click
        StartImageProcessing()

        Try
            Dim newImage As Image = m_imageProcessing.Invert(pictureBox.Image, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuColorBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorBrightness.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Brightness
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' The dialog value, preset to 0, is multiplied by 10 on the way in, so 25 becomes
                ' 250.
                Dim newImage As Image = m_imageProcessing.ChangeIntensity(pictureBox.Image, dialog.m_threshold * 10, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorContrast.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Contrast
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try

                ' Same scaling by 10 as brightness, so 15 becomes 150.
                Dim newImage As Image = m_imageProcessing.ChangeContrast(pictureBox.Image, dialog.m_threshold * 10, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorHue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorHue.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Hue
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' Unlike brightness, contrast and saturation, hue is passed unscaled.
                Dim newImage As Image = m_imageProcessing.ChangeHue(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If

    End Sub

    Private Sub menuColorSaturation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorSaturation.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Saturation
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' Scaled by 10 like brightness, so 8 becomes 80.
                Dim newImage As Image = m_imageProcessing.ChangeSaturation(pictureBox.Image, dialog.m_threshold * 10, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorHistogramEqualize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorHistogramEqualize.Click
        StartImageProcessing()

        Try
            ' Runs with no dialog.
            Dim newImage As Image = m_imageProcessing.HistoEqualize(pictureBox.Image, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuColorStretchIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorStretchIntensity.Click
        StartImageProcessing()

        Try
            ' Runs with no dialog.
            Dim newImage As Image = m_imageProcessing.StretchIntensity(pictureBox.Image, Nothing)

            If (Not newImage Is Nothing) Then
                pictureBox.Image = newImage
                pictureBox.Refresh()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        EndImageProcessing()
    End Sub

    Private Sub menuColorGammaCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorGammaCorrect.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.GammaCorrect
        ' Preset to 100 and passed unscaled.
        dialog.m_threshold = 100

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.GammaCorrect(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorIntensityDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorIntensityDetect.Click
        ' Reuses ResizeDialog in IntensityDetect mode. m_width and m_height carry two numbers,
        ' preset to 0 and 255, which go in as the second and third arguments of IntensityDetect
        ' rather than as a size.
        Dim dialog As New ResizeDialog()

        dialog.m_mode = ResizeDialog.Mode.IntensityDetect
        dialog.m_width = 0
        dialog.m_height = 255

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try

                Dim newImage As Image = m_imageProcessing.IntensityDetect(pictureBox.Image, dialog.m_width, _
                    dialog.m_height, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorHistoContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorHistoContrast.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.HistoContrast
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                ' Scaled by 10 like brightness, so 12 becomes 120.
                Dim newImage As Image = m_imageProcessing.HistoContrast(pictureBox.Image, dialog.m_threshold * 10, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

    Private Sub menuColorSolarize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuColorSolarize.Click
        Dim dialog As New AutoTrimDialog()

        dialog.m_mode = AutoTrimDialog.Mode.Solarize
        ' Preset to 0 and passed unscaled.
        dialog.m_threshold = 0

        If (dialog.ShowDialog(Me) = DialogResult.OK) Then
            StartImageProcessing()

            Try
                Dim newImage As Image = m_imageProcessing.Solarize(pictureBox.Image, dialog.m_threshold, Nothing)

                If (Not newImage Is Nothing) Then
                    pictureBox.Image = newImage
                    pictureBox.Refresh()
                End If

            Catch ex As Exception
                MessageBox.Show(Me, ex.Message, m_title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            EndImageProcessing()
        End If
    End Sub

#End Region

End Class
