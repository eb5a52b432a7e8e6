/*
 * Method1 shows a modal message box with only an OK button, naming Class2 and MyNamespace.
 */
namespace Ch8_CreateNamespace.MyNamespace
{
    public class Class2
    {
        public Class2()
        {
        }

        public void Method1()
        {
            Microsoft.VisualBasic.Interaction.MsgBox("Method1 in Class2 in MyNamespace", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
        }
    }
}
