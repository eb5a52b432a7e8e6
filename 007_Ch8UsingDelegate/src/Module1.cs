/*
 * Passes a checked addition into the delegate-based multiplier, prints five times four, then waits
 * for Enter before exiting.
 */
using System;
using Microsoft.VisualBasic;

namespace Ch8_UsingDelegate
{
    static class Module1
    {
        public static int AddFunction(int x, int y)
        {
            // Because of checked, an overflowing sum throws OverflowException instead of wrapping
            // around.
            return checked(x + y);
        }

        [STAThread]
        public static void Main()
        {
            DelegateClass myDelegateClass = new DelegateClass();

            object multiplyres = myDelegateClass.Multiplier(5, 4, AddFunction);

            Console.WriteLine(multiplyres);
            Console.ReadLine();
        }
    }
}
