/*
 * Paints the control as a vertical gradient from black at the top to a stored colour, and switches
 * itself back on whenever it is disabled.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;


namespace Ch12_HandleDefaultProperties
{
    public partial class UserControl1 : UserControl
    {
        #region Default Properties

        public UserControl1()
        {
            InitializeComponent();
        }

        private void UserControl1_Load(object sender, EventArgs e)
        {
        }

        private void UserControl1_EnabledChanged(object sender, EventArgs e)
        {
            // Setting Enabled here raises EnabledChanged again, but Enabled is then true, so the
            // second call does nothing and stops.
            if (this.Enabled == false)
                this.Enabled = true;
        }


        // ---------------------------
        #endregion
        // ---------------------------

        #region Bookkeeping Code

        Color myBackColor = SystemColors.Control;

        /// <summary>
        /// Stores the colour in its own field rather than the base property, so OnPaint reads the
        /// value set here.
        /// </summary>
        public override Color BackColor
        {
            get
            {
                return myBackColor;
            }
            set
            {
                myBackColor = value;
                this.Invalidate();  // cause a redraw
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // The gradient spans the whole client area and only the clip rectangle is filled, so
            // a partial repaint matches the rest of the ramp.
            LinearGradientBrush b = new LinearGradientBrush(
                              this.ClientRectangle,
                              Color.Black,
                              myBackColor, LinearGradientMode.Vertical);

            e.Graphics.FillRectangle(b, e.ClipRectangle);
            b.Dispose();
        }


        #endregion

    }   // end of class

}   // end of namespace
