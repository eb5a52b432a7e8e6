/*
 * The outer Class1 hands MyMethod off to the Class1 in MyNamespace; the full name is needed
 * because both classes share one name.
 */
namespace Ch8_CreateNamespace
{
    public class Class1
    {
        public Class1()
        {
        }

        public void MyMethod()
        {
            Ch8_CreateNamespace.MyNamespace.Class1 nested = new Ch8_CreateNamespace.MyNamespace.Class1();
            nested.Method1();
        }
    }
}
