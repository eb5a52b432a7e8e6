/*
 * Creates a SOAP client proxy, prints the sum the remote service returns for 5 and 4, then waits
 * for Enter.
 */
using System;

namespace Ch11_AddWebServiceRef
{
    internal static class Module1
    {
        [STAThread]
        public static void Main()
        {
            // localhost refers to namespace localhost
            localhost.Service1 objMyWebService = new localhost.Service1();

            Console.WriteLine(objMyWebService.WebAdd(5, 4));

            Console.ReadLine();
        }
    }
}
