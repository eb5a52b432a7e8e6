/*
 * An empty entry point sits beside a class whose constructor fills two public fields.
 */
using System;

namespace Ch7_CreateConstructor
{
    sealed class Module1
    {
        [STAThread]
        public static void Main()
        {
        }
    }

    public class SampleClass
    {
        public string Property1;
        public Microsoft.VisualBasic.Collection MyCollection;

        public SampleClass(string newP1, string firstItem)
        {
            // Created before the Add below, which would otherwise find MyCollection null.
            MyCollection = new Microsoft.VisualBasic.Collection();
            Property1 = newP1;
            MyCollection.Add(firstItem);
        }
    }
}
