''' <summary>
''' Asks the user for one integer parameter of an image operation and checks it against a range that
''' depends on the operation. The caller sets m_mode, and optionally m_threshold, before the form
''' loads. OnLoad then picks the title, the label caption, the name used in warnings and the allowed
''' range, and shows m_threshold as the starting text. On OK the text is parsed back into
''' m_threshold, and the form is kept open unless the value parses and lies in range.
''' </summary>
Public Class AutoTrimDialog

   ''' <summary>
   ''' Values start at 1, so a field left at its default of 0 matches no case in OnLoad.
   ''' </summary>
   Public Enum Mode
      [AutoTrim] = 1
      [Posterize] = 2
      [Mosaic] = 3
      [Average] = 4
      [Median] = 5
      [Sharpen] = 6
      [Oilify] = 7
      [Max] = 8
      [Min] = 9
      [Brightness] = 10
      [Contrast] = 11
      [Hue] = 12
      [Saturation] = 13
      [GammaCorrect] = 14
      [HistoContrast] = 15
      [Solarize] = 16
   End Enum

   ''' <summary>
   ''' Must be set before the form loads, because OnLoad reads it to configure the form.
   ''' </summary>
   Public m_mode As Mode

   ''' <summary>
   ''' Name, inclusive lower bound and inclusive upper bound used by the OK check and its warning;
   ''' only OnLoad sets these three.
   ''' </summary>
   Dim m_thresholdName As String
   Dim m_min As Integer
   Dim m_max As Integer
   ''' <summary>
   ''' Serves as both input and output: its value at load time fills the text box, and the OK
   ''' handler overwrites it with the parsed entry.
   ''' </summary>
   Public m_threshold As Integer

   Public Sub New()
      ' Required for Windows Form Designer support
      InitializeComponent()
   End Sub

   Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

      ' If m_mode matches no case, the title and caption keep their designed text and m_min and
      ' m_max stay 0, so only 0 passes the check.
      Select Case m_mode
         Case Mode.AutoTrim
            Me.Text = "Auto Trim"
            Label1.Text = "&Threshold"
            m_thresholdName = "Threshold"
            m_min = 0
            m_max = 255

         Case Mode.Posterize
            Me.Text = "Posterize"
            Label1.Text = "&Level per color plane"
            m_thresholdName = "Level"
            m_min = 2
            m_max = 64

         Case Mode.Mosaic
            Me.Text = "Mosaic"
            Label1.Text = "&Tile Size"
            m_thresholdName = "Tile size"
            m_min = 2
            m_max = 64

         Case Mode.Average
            Me.Text = "Average"
            Label1.Text = "&Sample Size"
            m_thresholdName = "Sample size"
            m_min = 3
            m_max = 11

         Case Mode.Median
            Me.Text = "Median"
            Label1.Text = "&Sample Size"
            m_thresholdName = "Sample size"
            m_min = 3
            m_max = 11

         Case Mode.Sharpen
            Me.Text = "Sharpen"
            Label1.Text = "&Percentage"
            m_thresholdName = "Percentage"
            m_min = -100
            m_max = 100

         Case Mode.Oilify
            Me.Text = "Oilify"
            Label1.Text = "&Sample Size"
            m_thresholdName = "Sample size"
            m_min = 3
            m_max = 11

         Case Mode.Max
            Me.Text = "Max Filter"
            Label1.Text = "&Sample Size"
            m_thresholdName = "Sample size"
            m_min = 3
            m_max = 11

         Case Mode.Min
            Me.Text = "Min Filter"
            Label1.Text = "&Sample Size"
            m_thresholdName = "Sample size"
            m_min = 3
            m_max = 11

         Case Mode.Brightness
            Me.Text = "Change Brightness"
            Label1.Text = "&Percentage"
            m_thresholdName = "Percentage"
            m_min = -100
            m_max = 100

         Case Mode.Contrast
            Me.Text = "Change Contrast"
            Label1.Text = "&Percentage"
            m_thresholdName = "Percentage"
            m_min = -100
            m_max = 100

         Case Mode.Hue
            Me.Text = "Change Hue"
            Label1.Text = "&Angle (degrees)"
            m_thresholdName = "Angle"
            m_min = -360
            m_max = 360

         Case Mode.Saturation
            Me.Text = "Change Saturation"
            Label1.Text = "&Percentage"
            m_thresholdName = "Percentage"
            m_min = -100
            m_max = 100

         Case Mode.GammaCorrect
            Me.Text = "Gamma Correct"
            Label1.Text = "&Value (x 100)"
            m_thresholdName = "Value"
            m_min = 1
            m_max = 499

         Case Mode.HistoContrast
            Me.Text = "Change HistoContrast"
            Label1.Text = "&Percentage"
            m_thresholdName = "Percentage"
            m_min = -100
            m_max = 100

         Case Mode.Solarize
            Me.Text = "Solarize"
            Label1.Text = "&Threshold"
            m_thresholdName = "Threshold"
            m_min = 0
            m_max = 255
      End Select

      TextBox1.Text = m_threshold.ToString()
   End Sub

   Private Sub buttonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOk.Click
      Try
         ' Integer.Parse throws on empty, non-numeric or out-of-Int32 text, and the Catch then
         ' keeps the form open without a message.
         m_threshold = Integer.Parse(TextBox1.Text)
         ' Bounds are inclusive: in Average mode 3 and 11 pass, while 2 shows "Sample size should
         ' be between 3 and 11".
         If m_threshold < m_min Or m_threshold > m_max Then
            MessageBox.Show(Me, m_thresholdName & " should be between " & m_min & " and " & m_max, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Resetting DialogResult to None cancels the close this OK click would cause, so the
            ' user can correct the entry.
            Me.DialogResult = DialogResult.None
         End If
      Catch
         Me.DialogResult = DialogResult.None
      End Try
   End Sub
End Class
