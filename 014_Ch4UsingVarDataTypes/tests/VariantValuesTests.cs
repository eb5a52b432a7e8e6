/*
 * Runs Module1.Main with the console captured and compares its three output lines.
 */
using System;
using System.Globalization;
using System.IO;
using System.Threading;
using Xunit;

public class VariantValuesTests
{
    [Fact]
    public void MainPrintsTheValues()
    {
        // Invariant culture fixes the date as month/day/year with a 24-hour time and the decimal
        // separator as '.', so the expected strings hold on any machine.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
        StringWriter output = new StringWriter();
        Console.SetOut(output);
        Console.SetIn(new StringReader(Environment.NewLine));
        Type module = Type.GetType("Ch4_UsingVarDataTypes.Module1, Ch4UsingVarDataTypes");
        module.GetMethod("Main").Invoke(null, null);
        Assert.Equal(new[] { "True", "07/04/2001 00:00:00", "0.5" },
            output.ToString().Trim().Split(new[] { Environment.NewLine }, StringSplitOptions.None));
    }
}
