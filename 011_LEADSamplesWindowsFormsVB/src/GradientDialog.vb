' Lets the user pick one direction or variant of an edge or morphology filter, and reports the
' choice as a zero-based list index. The caller sets m_mode before the form loads. OnLoad fills
' the combo box with the entries for that mode and selects the first one. The OK handler then
' copies the selected index into m_filterValue, which the caller reads after the dialog closes.
Imports System.Drawing.Imaging

''' <summary>
''' Summary description for GradientDialog.
''' </summary>
Public Class GradientDialog

       ''' <summary>
       ''' Each value selects a different list in OnLoad, so the same index means different things
       ''' in different modes.
       ''' </summary>
       Public Enum Mode
           [Gradient] = 1
           [Laplacian] = 2
           [Sobel] = 3
           [Prewitt] = 4
           [ShiftAndDifference] = 5
           [LineSegment] = 6
           [Erosion] = 7
           [Dilation] = 8
       End Enum

       Public m_mode As Mode
       ''' <summary>
       ''' Zero-based index into the list built for m_mode; for example, South-East in Gradient mode
       ''' gives 3, and Diagonal in Laplacian mode also gives 3.
       ''' </summary>
       Public m_filterValue As Integer

       Public Sub New()
           ' Required for Windows Form Designer support
           InitializeComponent()
       End Sub

       Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

           ' Any value set before loading is discarded, so the dialog opens on the first entry of
           ' the list.
           m_filterValue = 0

           ' The order of the Add calls becomes the reported index, so reordering these lines
           ' changes what callers receive.
           Select Case m_mode
               Case Mode.Gradient
                   Me.Text = "Gradient Filter"
                   ComboBox1.Items.Add("North")
                   ComboBox1.Items.Add("North-East")
                   ComboBox1.Items.Add("East")
                   ComboBox1.Items.Add("South-East")
                   ComboBox1.Items.Add("South")
                   ComboBox1.Items.Add("South-West")
                   ComboBox1.Items.Add("West")
                   ComboBox1.Items.Add("North-West")

               Case Mode.Laplacian
                   Me.Text = "Laplacian Filter"
                   ComboBox1.Items.Add("Filter 1")
                   ComboBox1.Items.Add("Filter 2")
                   ComboBox1.Items.Add("Filter 3")
                   ComboBox1.Items.Add("Diagonal")
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")

               Case Mode.Sobel
                   Me.Text = "Sobel Filter"
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")

               Case Mode.Prewitt
                   Me.Text = "Prewitt Filter"
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")

               Case Mode.ShiftAndDifference
                   Me.Text = "Shift And Difference Filter"
                   ComboBox1.Items.Add("Diagonal")
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")

               Case Mode.LineSegment
                   Me.Text = "Line Segment Filter"
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")
                   ComboBox1.Items.Add("Left to Right")
                   ComboBox1.Items.Add("Right to Left")

               Case Mode.Erosion
                   Me.Text = "Erosion Filter"
                   ComboBox1.Items.Add("Omnidirectional")
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")
                   ComboBox1.Items.Add("Diagonal")

               Case Mode.Dilation
                   Me.Text = "Dilation Filter"
                   ComboBox1.Items.Add("Omnidirectional")
                   ComboBox1.Items.Add("Horizontal")
                   ComboBox1.Items.Add("Vertical")
                   ComboBox1.Items.Add("Diagonal")
           End Select

           ' Selecting index 0 relies on the matched case having added at least one item.
           ComboBox1.SelectedIndex = m_filterValue

       End Sub

       Private Sub buttonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOk.Click
           Try
               ' Stores the entry selected when OK is clicked; with the list filled by OnLoad,
               ' this is a position in the list built for the current mode.
               m_filterValue = ComboBox1.SelectedIndex
           Catch
               Me.DialogResult = DialogResult.None
           End Try
       End Sub
   End Class
