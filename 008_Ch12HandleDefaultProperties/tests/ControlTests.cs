/*
 * Calls each control's protected OnPaint through reflection onto a bitmap, so painting and the
 * Enabled behaviour can be checked without showing a window.
 */
using System.Drawing;
using System.Windows.Forms;
using Ch12_HandleDefaultProperties;
using Xunit;

public class ControlTests
{
    /// <summary>
    /// clipTop moves the top of the clip rectangle down, while the rectangle still ends at the
    /// bitmap's bottom.
    /// </summary>
    static void Paint(Control control, Bitmap bitmap, int clipTop = 0)
    {
        using (Graphics g = Graphics.FromImage(bitmap))
            typeof(Control).GetMethod("OnPaint", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic)
                .Invoke(control, new object[] { new PaintEventArgs(g, new Rectangle(0, clipTop, bitmap.Width, bitmap.Height - clipTop)) });
    }

    [Fact]
    public void UserControl1IsEnabledAgainAndPaintsItsGradient()
    {
        UserControl1 control = new UserControl1 { BackColor = Color.FromArgb(0, 200, 255) };
        control.Enabled = false;
        // Setting Enabled to false does not hold for UserControl1.
        Assert.True(control.Enabled);
        Bitmap bitmap = new Bitmap(control.Width, control.Height);
        Paint(control, bitmap);
        // The gradient starts near black on the top row and reaches the BackColor, green 200 and
        // blue 255, on the bottom row.
        Color top = bitmap.GetPixel(10, 0);
        Assert.True(top.R < 8 && top.G < 8 && top.B < 8, top.ToString());
        Color bottom = bitmap.GetPixel(10, bitmap.Height - 1);
        Assert.True(bottom.G > 190 && bottom.B > 240, bottom.ToString());
        // Repainting only the lower half still gives green near 100, half of 200, on the middle
        // row, so the gradient spans the whole control rather than the clip rectangle.
        Paint(control, bitmap, bitmap.Height / 2);
        Color middle = bitmap.GetPixel(10, bitmap.Height / 2);
        Assert.True(middle.G > 80 && middle.G < 120, middle.ToString());
    }

    [Fact]
    public void EnabledForcingControlReEnablesOnPaint()
    {
        EnabledForcingControl control = new EnabledForcingControl();
        control.Enabled = false;
        Paint(control, new Bitmap(50, 50));
        Assert.True(control.Enabled);
    }
}
