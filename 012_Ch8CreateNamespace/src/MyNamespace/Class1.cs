/*
 * Method1 shows a modal message box with only an OK button, naming this class and namespace.
 */
namespace Ch8_CreateNamespace.MyNamespace
{
    public class Class1
    {
        public Class1()
        {
        }

        public void Method1()
        {
            Microsoft.VisualBasic.Interaction.MsgBox("Method1 in Class1 in MyNamespace", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
        }
    }
}
