/*
 * Renders the control into a string writer and expects the header inside an upper-case H1 tag,
 * followed by the text with nothing between them.
 */
using System.IO;
using System.Web.UI;
using Ch12_UsingWebControlProjects;
using Xunit;

public class WebCustomControl1Tests
{
    [Fact]
    public void RendersHeaderInH1ThenText()
    {
        WebCustomControl1 control = new WebCustomControl1 { Header = "header", Text = "text" };
        StringWriter markup = new StringWriter();
        control.RenderControl(new HtmlTextWriter(markup));
        Assert.Equal("<H1>header</H1>text", markup.ToString());
    }
}
