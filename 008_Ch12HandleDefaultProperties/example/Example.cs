// Example: a form with the controls of Ch12_HandleDefaultProperties; the first two are disabled
// and turn themselves back on.
using System;
using System.Drawing;
using System.Windows.Forms;
using Ch12_HandleDefaultProperties;

static class Example
{
    [STAThread]
    static void Main()
    {
        Form form = new Form { Text = "Ch12 HandleDefaultProperties", ClientSize = new Size(800, 260) };
        UserControl1 gradient = new UserControl1 { BackColor = Color.SkyBlue, Location = new Point(0, 0) };
        EnabledForcingControl forcing = new EnabledForcingControl { BackColor = Color.Orange, Location = new Point(200, 0), Size = new Size(100, 100) };
        Control[] sized = { new SizedControlOne(), new SizedControlTwo(), new SizedControlThree(), new SizedControlFour() };
        // Lays the four sized controls along y 130 at x 0, 200, 400 and 600, with green falling by
        // 40 per control: 200, 160, 120, 80.
        for (int i = 0; i < sized.Length; i++)
        {
            sized[i].Location = new Point(i * 200, 130);
            sized[i].BackColor = Color.FromArgb(200, 200 - i * 40, 255);
        }
        form.Controls.AddRange(new Control[] { gradient, forcing });
        form.Controls.AddRange(sized);
        // Disabling waits for Shown, so the controls are already on screen when they are turned
        // off.
        form.Shown += (sender, e) =>
        {
            gradient.Enabled = false;
            forcing.Enabled = false;
            // Refresh paints the control at once, and EnabledForcingControl turns itself back on
            // while painting, so its Enabled is read after that.
            forcing.Refresh();
            // The title and the console then show whether each control undid the disable.
            form.Text = "UserControl1 enabled: " + gradient.Enabled + ", EnabledForcingControl enabled: " + forcing.Enabled;
            Console.WriteLine(form.Text);
        };
        Application.Run(form);
    }
}
