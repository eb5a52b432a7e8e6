Public Class AddNoiseDialog

   ''' <summary>
   ''' Each mode sets the title, the labels, the list of choices and the range checked on OK.
   ''' </summary>
   Public Enum Mode
      [AddNoise] = 1
      [Emboss] = 2
   End Enum

   ''' <summary>
   ''' Set before showing the form, because OnLoad reads it.
   ''' </summary>
   Public m_mode As Mode

   Dim m_levelName As String
   Dim m_min As Integer
   Dim m_max As Integer
   ''' <summary>
   ''' Shown as the starting text and filled on OK: the noise level in percent, or the emboss depth.
   ''' </summary>
   Public m_level As Integer
   ''' <summary>
   ''' Zero-based position in the channel or direction list, selected on load and filled on OK.
   ''' </summary>
   Public m_channel As Integer

   Public Sub New()
      ' Required for Windows Form Designer support
      InitializeComponent()
   End Sub

   Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

      ' The order of the Add calls fixes the index returned in m_channel.
      Select Case m_mode
         Case Mode.AddNoise
            Me.Text = "Add Noise"
            Label1.Text = "&Level (percent)"
            Label2.Text = "C&hannel"
            m_levelName = "Level"
            m_min = 0
            m_max = 100
            ComboBox1.Items.AddRange(New String() {"All", "Red", "Green", "Blue"})

         Case Mode.Emboss
            Me.Text = "Emboss"
            Label1.Text = "&Depth"
            Label2.Text = "&Direction"
            m_levelName = "Depth"
            m_min = 0
            m_max = 1000
            ComboBox1.Items.AddRange(New String() {"South-East", "East", "North-East", "North", "North-West", "West", "South-West", "South"})
      End Select

      TextBox1.Text = m_level.ToString()
      ComboBox1.SelectedIndex = m_channel
   End Sub

   Private Sub buttonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOk.Click
      Try
         m_level = Integer.Parse(TextBox1.Text)
         m_channel = ComboBox1.SelectedIndex
         ' Both bounds are inclusive.
         If m_level < m_min Or m_level > m_max Then
            MessageBox.Show(Me, m_levelName & " should be between " & m_min & " and " & m_max, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = DialogResult.None
         End If
      Catch
         Me.DialogResult = DialogResult.None
      End Try
   End Sub
End Class
