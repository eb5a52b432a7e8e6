// Example: renders WebCustomControl1 into an HtmlTextWriter and prints the markup.
using System;
using System.IO;
using System.Web.UI;
using Ch12_UsingWebControlProjects;

static class Example
{
    static void Main()
    {
        WebCustomControl1 control = new WebCustomControl1 { Header = "Welcome", Text = "Rendered by WebCustomControl1." };
        StringWriter markup = new StringWriter();
        control.RenderControl(new HtmlTextWriter(markup));
        Console.WriteLine(markup);
    }
}
