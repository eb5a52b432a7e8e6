Public Class ResizeDialog
	Inherits System.Windows.Forms.Form
	Public Enum Mode
		Resize
		Resample
		BicubicResize
		IntensityDetect
	End Enum
	Private m_min As Integer
	Private m_max As Integer
	Public m_mode As Mode
	Public m_width As Integer
	Public m_height As Integer
	Public m_valueName As String
	Public Sub New()
		'
		' Required for Windows Form Designer support
		'
		InitializeComponent()
	End Sub 'New


	Protected Overrides Sub OnLoad(ByVal e As EventArgs)
		m_min = -1
		m_max = -1
		Select Case m_mode
			Case Mode.Resize
				Me.Text = "Resize"
				Label1.Text = "&Width"
				Label2.Text = "&Height"
				m_min = 1
				m_max = 100000
				m_valueName = "Size"
			Case Mode.Resample
				Me.Text = "Resample"
				Label1.Text = "&Width"
				Label2.Text = "&Height"
				m_min = 1
				m_max = 100000
				m_valueName = "Size"
			Case Mode.BicubicResize
				Me.Text = "Bicubic Resize"
				Label1.Text = "&Width"
				Label2.Text = "&Height"
				m_min = 1
				m_max = 100000
				m_valueName = "Size"
			Case Mode.IntensityDetect
				Me.Text = "Intensity Detect"
				Label1.Text = "&Low"
				Label2.Text = "&High"
				m_min = 0
				m_max = 255
				m_valueName = "Value"
		End Select
		TextBox1.Text = m_width.ToString()
		TextBox2.Text = m_height.ToString()
	End Sub 'OnLoad


	Private Sub buttonOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonOk.Click
		Try
			m_width = Int32.Parse(TextBox1.Text)
			m_height = Int32.Parse(TextBox2.Text)
			If (m_min <> -1 And m_width < m_min) Or (m_min <> -1 And m_height < m_min) Or (m_max <> -1 And m_width > m_max) Or (m_max <> -1 And m_height > m_max) Then
				MessageBox.Show(Me, m_valueName + " should be between " + CStr(m_min) + " and " + CStr(m_max), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
				DialogResult = DialogResult.None
			End If
		Catch
			DialogResult = DialogResult.None
		End Try
	End Sub 'buttonOk_Click
End Class 'ResizeDialog
