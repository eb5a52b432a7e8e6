/*
 * Re-enables itself whenever it paints while disabled, and raises no Paint event because
 * base.OnPaint is not called.
 */
using System.Windows.Forms;

namespace Ch12_HandleDefaultProperties
{
    public class EnabledForcingControl : UserControl
    {

        protected override void OnPaint(PaintEventArgs e)
        {
            if(Enabled == false)
                Enabled = true;
        }

    }
}
