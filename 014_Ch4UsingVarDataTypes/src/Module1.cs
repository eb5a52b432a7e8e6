/*
 * Assigns a boolean, a date and a single-precision value to typed variables, then writes each one
 * to the console.
 */
using System;

using Microsoft.VisualBasic;



namespace Ch4_UsingVarDataTypes
{
    static class Module1
    {

        [STAThread]
        public static void Main()
        {
            bool BooleanType;
            DateTime DateTimeType;
            float SingleType;

            DateTime Purchased;

            Purchased = new DateTime(2001, 07, 04);

            BooleanType = true;
            DateTimeType = Purchased;
            // The F suffix is required because 0.5 alone is a double literal, which does not
            // implicitly convert to float.
            SingleType = 0.5F;

            Console.WriteLine(BooleanType);
            Console.WriteLine(DateTimeType);
            Console.WriteLine(SingleType);
            // Blocks until Enter so the console window stays open.
            Console.ReadLine();
        }
    }
}
