/*
 * Runs Module1.Main by reflection with the console redirected and expects 5 times 4 to be printed,
 * then checks that an OverflowException from the delegate passed to Multiplier reaches the caller.
 */
using System;
using System.IO;
using Ch8_UsingDelegate;
using Xunit;

public class MultiplierTests
{
    [Fact]
    public void MainPrintsFiveTimesFour()
    {
        StringWriter output = new StringWriter();
        Console.SetOut(output);
        // One empty input line lets any ReadLine in Main return at once.
        Console.SetIn(new StringReader(Environment.NewLine));
        typeof(DelegateClass).Assembly.GetType("Ch8_UsingDelegate.Module1").GetMethod("Main").Invoke(null, null);
        Assert.Equal("20", output.ToString().Trim());
    }

    [Fact]
    public void OverflowingSumThrows()
    {
        DelegateClass multiplier = new DelegateClass();
        Assert.Throws<OverflowException>(() => multiplier.Multiplier(int.MaxValue, 2, (x, y) => checked(x + y)));
    }
}
