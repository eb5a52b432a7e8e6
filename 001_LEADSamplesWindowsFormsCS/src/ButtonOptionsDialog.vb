' Dialog for editing a RubberBandButtonOptions object. The caller assigns ButtonOptions, and
' OnLoad then copies its frame style and enabled flag into the radio buttons and the checkbox.
' Clicking OK writes the user's choices back into the stored options, where ButtonOptions exposes
' them again.
Imports LEAD.Windows.Forms


Partial Public Class ButtonOptionsDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region

    Private _buttonOptions As RubberBandButtonOptions

    Public Property ButtonOptions() As RubberBandButtonOptions
        Get
            Return Me._buttonOptions
        End Get
        Set(value As RubberBandButtonOptions)
            Me._buttonOptions = value
        End Set
    End Property

    Private Sub PopulateControls()
        If Me._buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Dashed Then
            Me.radioButtonDashed.Checked = True
        Else
            Me.radioButtonDashed.Checked = False
        End If
        If Me._buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Thick Then
            Me.radioButtonThick.Checked = True
        Else
            Me.radioButtonThick.Checked = False
        End If
        Me.checkBoxEnabled.Checked = Me._buttonOptions.Enabled
    End Sub

    ''' <summary>
    ''' PopulateControls reads _buttonOptions here, so ButtonOptions must be assigned before the
    ''' form is shown.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        Me.PopulateControls()
    End Sub

    Private Sub buttonOk_Click(sender As Object, e As EventArgs) Handles buttonOk.Click
        ' If Dashed is not checked, the style becomes Thick, since these two radio buttons are the
        ' only choices offered.
        If Me.radioButtonDashed.Checked Then
            Me._buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Dashed
        Else
            Me._buttonOptions.FrameStyle = System.Windows.Forms.FrameStyle.Thick
        End If
        Me._buttonOptions.Enabled = Me.checkBoxEnabled.Checked

    End Sub
End Class
