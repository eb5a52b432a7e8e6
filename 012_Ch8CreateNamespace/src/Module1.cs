/*
 * Entry point: builds the outer Class1 and runs MyMethod, which shows one message box.
 */
namespace Ch8_CreateNamespace
{
    internal static class Module1
    {
        [System.STAThread]
        public static void Main()
        {
            Class1 instance = new Class1();
            instance.MyMethod();
        }
    }
}
