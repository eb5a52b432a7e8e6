Imports System.ComponentModel

Partial Class ButtonOptionsDialog
    Private components As Container = Nothing

    Overloads Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            If (components IsNot Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.checkBoxEnabled = New System.Windows.Forms.CheckBox()
        Me.groupBoxStyle = New System.Windows.Forms.GroupBox()
        Me.radioButtonThick = New System.Windows.Forms.RadioButton()
        Me.radioButtonDashed = New System.Windows.Forms.RadioButton()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.buttonOk = New System.Windows.Forms.Button()
        Me.groupBoxStyle.SuspendLayout()
        Me.SuspendLayout()
        '
        'checkBoxEnabled
        '
        Me.checkBoxEnabled.Location = New System.Drawing.Point(8, 120)
        Me.checkBoxEnabled.Name = "checkBoxEnabled"
        Me.checkBoxEnabled.TabIndex = 3
        Me.checkBoxEnabled.Text = "&Enabled"
        '
        'groupBoxStyle
        '
        Me.groupBoxStyle.Controls.AddRange(New System.Windows.Forms.Control() {Me.radioButtonThick, Me.radioButtonDashed})
        Me.groupBoxStyle.Location = New System.Drawing.Point(8, 8)
        Me.groupBoxStyle.Name = "groupBoxStyle"
        Me.groupBoxStyle.Size = New System.Drawing.Size(152, 100)
        Me.groupBoxStyle.TabIndex = 0
        Me.groupBoxStyle.TabStop = False
        Me.groupBoxStyle.Text = "&Style"
        '
        'radioButtonThick
        '
        Me.radioButtonThick.Location = New System.Drawing.Point(32, 64)
        Me.radioButtonThick.Name = "radioButtonThick"
        Me.radioButtonThick.Size = New System.Drawing.Size(88, 24)
        Me.radioButtonThick.TabIndex = 2
        Me.radioButtonThick.Text = "&Thick"
        '
        'radioButtonDashed
        '
        Me.radioButtonDashed.Location = New System.Drawing.Point(32, 32)
        Me.radioButtonDashed.Name = "radioButtonDashed"
        Me.radioButtonDashed.Size = New System.Drawing.Size(88, 24)
        Me.radioButtonDashed.TabIndex = 1
        Me.radioButtonDashed.Text = "&Dashed"
        '
        'buttonCancel
        '
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.Location = New System.Drawing.Point(192, 40)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.TabIndex = 5
        Me.buttonCancel.Text = "&Cancel"
        '
        'buttonOk
        '
        Me.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOk.Location = New System.Drawing.Point(192, 8)
        Me.buttonOk.Name = "buttonOk"
        Me.buttonOk.TabIndex = 4
        Me.buttonOk.Text = "OK"
        '
        'ButtonOptionsDialog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(276, 172)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.checkBoxEnabled, Me.groupBoxStyle, Me.buttonCancel, Me.buttonOk})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ButtonOptionsDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.groupBoxStyle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents buttonOk As System.Windows.Forms.Button
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents checkBoxEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents groupBoxStyle As System.Windows.Forms.GroupBox
    Friend WithEvents radioButtonDashed As System.Windows.Forms.RadioButton
    Friend WithEvents radioButtonThick As System.Windows.Forms.RadioButton
End Class
