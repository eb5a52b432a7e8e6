Public Class RotateDialog
	Inherits System.Windows.Forms.Form
	Public Enum Mode
		Rotate
		Shear
	End Enum
	Private m_customColors(16) As Integer
	Public m_mode As Mode
	Public m_backColor As System.Drawing.Color = Nothing
	Public m_angle As Integer
	Public m_resize As Boolean
	Public Sub New()
		'
		' Required for Windows Form Designer support
		'
		InitializeComponent()
	End Sub 'New


	Protected Overrides Sub OnLoad(ByVal e As EventArgs)
		Select Case m_mode
			Case Mode.Rotate
				Me.Text = "Rotate Any Angle"
				CheckBox1.Text = "&Resize"
			Case Mode.Shear
				Me.Text = "Shear"
				CheckBox1.Text = "&Horizontal"
		End Select
		TextBox1.Text = m_angle.ToString()
	End Sub 'OnLoad


	Private Sub buttonOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOk.Click
		Try
			m_angle = Int32.Parse(TextBox1.Text)
			m_resize = CheckBox1.Checked
		Catch
			DialogResult = DialogResult.None
		End Try
	End Sub 'buttonOk_Click


	Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
		Dim cd As New ColorDialog()
		cd.AllowFullOpen = True
		cd.AnyColor = True
		cd.CustomColors = m_customColors
		cd.Color = m_backColor
		If cd.ShowDialog() = DialogResult.OK Then
			m_backColor = cd.Color
		End If
	End Sub 'Button1_Click
End Class 'RotateDialog
