' Lets the user drag out rectangles on the form with the left or right mouse button through a LEAD
' RubberBand, then keeps and redraws them. OnLoad gives the form to the rubber band, enables both
' buttons and subscribes OnRubberBandTracking. That handler reports coordinates in the status bar
' and, when a drag ends, stores a coloured DrawRectangle in m_rectangleList. OnPaint redraws that
' list, so every change to it is followed by Refresh. Menu handlers edit per-button rubber band
' options and colours, share one custom colour set and clear the list, while OnResize keeps
' tracking out of the status bar area.
#Region "Namespace Imports"

Imports LEAD.Windows.Forms

#End Region

''' <summary>
''' MainForm provides the main window
''' for the sample.
''' </summary>
Public Class MainForm

    ' Instantiate the RubberBand Class
    Private m_rubberBand As LEAD.Windows.Forms.RubberBand = New LEAD.Windows.Forms.RubberBand
    ''' <summary>
    ''' Sixteen entries, one per custom colour slot of ColorDialog, shared by both colour menu
    ''' commands.
    ''' </summary>
    Private m_customColors(15) As Integer
    Private m_leftButtonColor As Color = New Color
    Private m_rightButtonColor As Color = New Color
    ''' <summary>
    ''' Holds DrawRectangle items in the order they were drawn. OnPaint is the only reader and draws
    ''' them in that order, so later rectangles paint over earlier ones.
    ''' </summary>
    Private m_rectangleList As ArrayList = New ArrayList

	Public Sub New()
		
		MyBase.New()

		'Required by Windows Form Designer
		InitializeComponent()

	End Sub

#Region "Startup/Shutdown"
    ''' <summary>
    ''' Handles OnLoad event
    ''' </summary>
    ''' <param name="e">
    ''' EventArgs associated with this event
    ''' </param>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)

        ' Makes a resize repaint the whole client area, so OnPaint redraws every stored rectangle
        ' rather than only the newly exposed strip.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)

        ' Set the owner to begin drawing rectangles
        Me.m_rubberBand.Owner = Me

        Me.m_leftButtonColor = Color.Red
        ' The options are read, changed and written back through the indexer. Both buttons start
        ' enabled, with red for the left button and blue for the right.
        Dim btnOptions1 As RubberBandButtonOptions = m_rubberBand(MouseButtons.Left)
        btnOptions1.Enabled = True
        m_rubberBand(MouseButtons.Left) = btnOptions1

        Me.m_rightButtonColor = Color.Blue
        Dim btnOptions2 As RubberBandButtonOptions = m_rubberBand(MouseButtons.Right)
        btnOptions2.Enabled = True
        m_rubberBand(MouseButtons.Right) = btnOptions2

        ' Without this handler, drags would show no coordinates and no rectangles would be kept.
        AddHandler m_rubberBand.OnTracking, New LEAD.Windows.Forms.RubberBand.Tracking(AddressOf Me.OnRubberBandTracking)
        statusBar.Text = "Ready"

    End Sub
#End Region

#Region "Menu Commands"
    ''' <summary>
    ''' Handles the File | Exit menu command.
    ''' </summary>
    Private Sub menuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuFileExit.Click
        Me.Close()
    End Sub


    Private Sub menuOptionsLeftMouseButtonOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuOptionsLeftMouseButtonOptions.Click
        Dim dialog As New ButtonOptionsDialog

        dialog.ButtonOptions = Me.m_rubberBand(MouseButtons.Left)
        ' Options are written back only on OK, so Cancel leaves the rubber band's setting for the
        ' left button unchanged.
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Me.m_rubberBand(MouseButtons.Left) = dialog.ButtonOptions
        End If
        ' ShowDialog hides a modal form rather than disposing it, so it is disposed here.
        dialog.Dispose()
    End Sub

    Private Sub menuOptionsLeftMouseButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOptionsLeftMouseButtonColor.Click
        Dim colorDialog As New ColorDialog

        colorDialog.AllowFullOpen = True
        colorDialog.AnyColor = True
        ' The dialog works on a copy of the array, so the custom colours are read back after it
        ' closes, and both buttons offer the same custom colour set.
        colorDialog.CustomColors = m_customColors
        colorDialog.Color = m_leftButtonColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            m_leftButtonColor = colorDialog.Color
        End If
        m_customColors = colorDialog.CustomColors
        colorDialog.Dispose()
    End Sub
    Private Sub menuOptionsRightMouseButtonOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuOptionsRightMouseButtonOptions.Click
        Dim dialog As New ButtonOptionsDialog

        dialog.ButtonOptions = Me.m_rubberBand(MouseButtons.Right)
        If dialog.ShowDialog(Me) = DialogResult.OK Then
            Me.m_rubberBand(MouseButtons.Right) = dialog.ButtonOptions
        End If
        dialog.Dispose()
    End Sub


    Private Sub menuOptionsRightMouseButtonColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOptionsRightMouseButtonColor.Click
        Dim colorDialog As New ColorDialog

        colorDialog.AllowFullOpen = True
        colorDialog.AnyColor = True
        colorDialog.CustomColors = m_customColors
        colorDialog.Color = m_rightButtonColor
        If colorDialog.ShowDialog() = DialogResult.OK Then
            m_rightButtonColor = colorDialog.Color
        End If
        m_customColors = colorDialog.CustomColors
        colorDialog.Dispose()
    End Sub

    Private Sub menuOptionsClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuOptionsClear.Click
        ' Refresh forces an immediate repaint, so the cleared rectangles vanish from the form at
        ' once.
        m_rectangleList.Clear()
        Me.Refresh()

    End Sub


    Private Sub OnRubberBandTracking(ByVal sender As Object, ByVal e As LEAD.Windows.Forms.RubberBandEventArgs)
        Select Case e.Status
            Case RubberBandEventArgs.TrackingStatus.Start
                statusBar.Text = e.Rectangle.Left & ", " & e.Rectangle.Top
            Case RubberBandEventArgs.TrackingStatus.Tracking
                statusBar.Text = e.Rectangle.Left & ", " & e.Rectangle.Top & " - " & e.Rectangle.Right & ", " & e.Rectangle.Bottom
            Case RubberBandEventArgs.TrackingStatus.End
                ' The checks allow a negative width or height, as from a drag up or to the left,
                ' while a click without movement gives zero and stores nothing. Example: a drag
                ' from (50,50) to (20,80) gives width -30 and height 30, so it is kept.
                If Math.Abs(e.Rectangle.Width) > 0 And Math.Abs(e.Rectangle.Height) > 0 Then
                    Dim oDrawRectangle As New DrawRectangle
                    ' Any button other than the left one gets the right button colour.
                    If e.Button = MouseButtons.Left Then
                        oDrawRectangle.Color = m_leftButtonColor
                    Else
                        oDrawRectangle.Color = m_rightButtonColor
                    End If
                    oDrawRectangle.Rectangle = RubberBand.UnmangleRectangle(e.Rectangle)
                    m_rectangleList.Add(oDrawRectangle)
                    ' Repaints at once so the new rectangle appears through OnPaint.
                    Refresh()
                End If
                statusBar.Text = "Ready"
            Case RubberBandEventArgs.TrackingStatus.Canceled
                statusBar.Text = "Ready"
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Handles the OnPaint event.
    ''' </summary>
    ''' <param name="e">
    ''' The event arguments passed to the handler
    ''' </param>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim i As Integer

        ' An empty list draws nothing, and the pen is disposed after each rectangle.
        For i = 0 To m_rectangleList.Count - 1
            Dim drawRect As DrawRectangle = CType(m_rectangleList(i), DrawRectangle)

            Using pen As New Pen(drawRect.Color)
                e.Graphics.DrawRectangle(pen, drawRect.Rectangle)
            End Using
        Next i
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        'Reset ClipRectangle to avoid rectangles out of client area 
        Dim rect As Rectangle = Me.ClientRectangle
        ' Shrinking only the height trims the bottom strip. Example: a 400x300 client area with a
        ' 22-pixel status bar gives a 400x278 clip rectangle.
        rect.Height -= statusBar.Height
        m_rubberBand.ClipRectangle = rect
    End Sub

#Region "Top Level Menu Handling"

    ''' <summary>
    ''' Handles the Help | About command.
    ''' </summary>
    Private Sub menuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuHelpAbout.Click
        Dim about As New AboutDialog

        ' Disposed after the modal dialog closes, as with the other dialogs.
        about.ShowDialog(Me)
        about.Dispose()
    End Sub

#End Region

End Class
