Partial Class GradientDialog
	Inherits System.Windows.Forms.Form
       Friend WithEvents buttonCancel As System.Windows.Forms.Button
       Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
       Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
       Friend WithEvents buttonOk As System.Windows.Forms.Button
	''' <summary>
	''' Required designer variable.
	''' </summary>
	Private components As System.ComponentModel.Container = Nothing

       ''' <summary>
       ''' Clean up any resources being used.
       ''' </summary>
       Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
           Me.GroupBox1 = New System.Windows.Forms.GroupBox
           Me.ComboBox1 = New System.Windows.Forms.ComboBox
           Me.buttonOk = New System.Windows.Forms.Button
           Me.buttonCancel = New System.Windows.Forms.Button
           Me.GroupBox1.SuspendLayout()
           Me.SuspendLayout()
           'GroupBox1
           Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComboBox1})
           Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
           Me.GroupBox1.Name = "GroupBox1"
           Me.GroupBox1.Size = New System.Drawing.Size(200, 64)
           Me.GroupBox1.TabIndex = 0
           Me.GroupBox1.TabStop = False
           Me.GroupBox1.Text = "&Direction"
           'ComboBox1
           Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
           Me.ComboBox1.DropDownWidth = 168
           Me.ComboBox1.Location = New System.Drawing.Point(16, 32)
           Me.ComboBox1.Name = "ComboBox1"
           Me.ComboBox1.Size = New System.Drawing.Size(168, 21)
           Me.ComboBox1.TabIndex = 1
           'buttonOk
           Me.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK
           Me.buttonOk.Location = New System.Drawing.Point(224, 16)
           Me.buttonOk.Name = "buttonOk"
           Me.buttonOk.TabIndex = 2
           Me.buttonOk.Text = "OK"
           'buttonCancel
           Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
           Me.buttonCancel.Location = New System.Drawing.Point(224, 48)
           Me.buttonCancel.Name = "buttonCancel"
           Me.buttonCancel.TabIndex = 3
           Me.buttonCancel.Text = "&Cancel"
           'GradientDialog
           Me.AcceptButton = Me.buttonOk
           Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
           Me.CancelButton = Me.buttonCancel
           Me.ClientSize = New System.Drawing.Size(304, 104)
           Me.ControlBox = False
           Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.buttonCancel, Me.buttonOk})
           Me.Name = "GradientDialog"
           Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
           Me.Text = "GradientDialog"
           Me.GroupBox1.ResumeLayout(False)
           Me.ResumeLayout(False)

       End Sub
   End Class
