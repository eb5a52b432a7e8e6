/*
 * Placeholder control whose generated setup only names it and sizes it to 192 by 120 pixels.
 */
using System;
using System.Windows.Forms;

namespace Ch12_HandleDefaultProperties
{
    public partial class SizedControlThree : UserControl
    {

        public SizedControlThree()
        {
            InitializeComponent();
        }

        private void SizedControlThree_Load(object sender, EventArgs e)
        {
        }

    }
}
