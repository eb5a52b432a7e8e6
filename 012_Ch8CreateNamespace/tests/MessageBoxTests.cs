/*
 * Runs Module1.Main, which blocks while its message box is open, and uses a WinForms timer on the
 * same thread to read the box's text and close it.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

public class MessageBoxTests
{
    [Fact]
    public void MainShowsTheNestedClassMessage()
    {
        string shown = null;
        Timer timer = new Timer { Interval = 200 };
        // Every 200 ms the timer looks at the open forms; the first one found has its private
        // string fields appended to shown, is closed, and the timer stops. A tick with no open
        // form does nothing.
        timer.Tick += (sender, e) =>
        {
            foreach (Form form in Application.OpenForms)
            {
                // Mono's message box paints its text itself and keeps it in a private field.
                foreach (FieldInfo field in form.GetType().GetFields(BindingFlags.Instance | BindingFlags.NonPublic))
                    shown += field.GetValue(form) as string;
                form.Close();
                timer.Stop();
                return;
            }
        };
        timer.Start();
        Type module = Type.GetType("Ch8_CreateNamespace.Module1, Ch8CreateNamespace");
        module.GetMethod("Main").Invoke(null, null);
        Assert.Contains("Method1 in Class1 in MyNamespace", shown);
    }
}
