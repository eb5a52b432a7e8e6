/*
 * Stores a heading and body text as strings and writes them into the page, the heading inside an
 * H1 element followed by the body text.
 */
using System.ComponentModel;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace Ch12_UsingWebControlProjects
{
	[DefaultProperty("Text"), 
	ToolboxData("<{0}:WebCustomControl1 runat=server></{0}:WebCustomControl1>")]
	
	public class WebCustomControl1 : System.Web.UI.WebControls.WebControl
	{
		
        
        [
        DefaultValue(""), 
        Category("Appearance"),
        Bindable(true)
        ]
        public string Text
        {
            get { return _text; }
            set { _text = value; }
        }

		private string _text;

        public string Header
        {
            get { return myHeader; }
            set { myHeader = value; }
        }
        private string myHeader;

		/// <summary>
		/// Overriding Render rather than RenderContents means WebControl writes no wrapping tag or
		/// style attributes here.
		/// </summary>
		protected override void Render(HtmlTextWriter output) 
		{
			// A null header concatenates as empty, giving <H1></H1>.
			output.Write("<H1>" + myHeader + "</H1>");
			output.Write(Text);
		}



    }
}
