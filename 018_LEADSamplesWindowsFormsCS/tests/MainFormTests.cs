/*
 * Checks a right-button drag on the main form. It sends mouse down at 10,10, then move and up at
 * 90,90, by invoking the protected handlers through reflection. The drag must leave exactly one
 * entry in the form's private rectangle list.
 */
using System.Collections;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

public class MainFormTests
{
    [Fact]
    public void RightDragOnMainFormStoresARectangle()
    {
        Form form = new LEAD.Samples.Windows.Forms.CS.MainForm();
        form.Show();
        foreach (string name in new[] { "OnMouseDown", "OnMouseMove", "OnMouseUp" })
        {
            int at = name == "OnMouseDown" ? 10 : 90;
            typeof(Control).GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic)
                .Invoke(form, new object[] { new MouseEventArgs(MouseButtons.Right, 1, at, at, 0) });
        }
        ArrayList rectangles = (ArrayList)form.GetType().GetField("m_rectangleList", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form);
        form.Close();
        Assert.Single(rectangles);
    }
}
