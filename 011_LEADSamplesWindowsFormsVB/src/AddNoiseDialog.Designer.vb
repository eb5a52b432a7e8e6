Partial Class AddNoiseDialog
   Inherits System.Windows.Forms.Form
   Friend WithEvents buttonOk As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents buttonCancel As System.Windows.Forms.Button
   Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
   ''' <summary> Required designer variable.  </summary>
   Private components As System.ComponentModel.Container = Nothing

   ''' <summary> Clean up any resources being used. </summary>
   Overloads Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If Not (components Is Nothing) Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub
   ''' <summary> 
   ''' Required method for Designer support - do not modify
   ''' the contents of this method with the code editor.
   ''' </summary>
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.buttonOk = New System.Windows.Forms.Button
      Me.buttonCancel = New System.Windows.Forms.Button
      Me.GroupBox1 = New System.Windows.Forms.GroupBox
      Me.Label1 = New System.Windows.Forms.Label
      Me.TextBox1 = New System.Windows.Forms.TextBox
      Me.Label2 = New System.Windows.Forms.Label
      Me.ComboBox1 = New System.Windows.Forms.ComboBox
      Me.GroupBox1.SuspendLayout()
      Me.SuspendLayout()
      'buttonOk
      Me.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.buttonOk.Location = New System.Drawing.Point(200, 16)
      Me.buttonOk.Name = "buttonOk"
      Me.buttonOk.TabIndex = 5
      Me.buttonOk.Text = "OK"
      'buttonCancel
      Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.buttonCancel.Location = New System.Drawing.Point(200, 48)
      Me.buttonCancel.Name = "buttonCancel"
      Me.buttonCancel.TabIndex = 6
      Me.buttonCancel.Text = "&Cancel"
      'GroupBox1
      Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox1, Me.Label2, Me.TextBox1, Me.Label1})
      Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(176, 144)
      Me.GroupBox1.TabIndex = 0
      Me.GroupBox1.TabStop = False
      'Label1
      Me.Label1.Location = New System.Drawing.Point(16, 24)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(136, 16)
      Me.Label1.TabIndex = 1
      'TextBox1
      Me.TextBox1.Location = New System.Drawing.Point(16, 48)
      Me.TextBox1.Name = "TextBox1"
      Me.TextBox1.TabIndex = 2
      'Label2
      Me.Label2.Location = New System.Drawing.Point(16, 88)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(136, 16)
      Me.Label2.TabIndex = 3
      'ComboBox1
      Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.ComboBox1.Location = New System.Drawing.Point(16, 112)
      Me.ComboBox1.Name = "ComboBox1"
      Me.ComboBox1.Size = New System.Drawing.Size(144, 21)
      Me.ComboBox1.TabIndex = 4
      'AddNoiseDialog
      Me.AcceptButton = Me.buttonOk
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.CancelButton = Me.buttonCancel
      Me.ClientSize = New System.Drawing.Size(282, 159)
      Me.ControlBox = False
      Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.buttonCancel, Me.buttonOk})
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Name = "AddNoiseDialog"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "AddNoiseDialog"
      Me.GroupBox1.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
End Class
