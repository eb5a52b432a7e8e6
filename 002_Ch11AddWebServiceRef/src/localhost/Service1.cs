/*
 * Client proxy for a remote arithmetic SOAP service. Each method packs its two integers into an
 * object array and passes it, with the operation name, to the inherited SoapHttpClientProtocol
 * calls. The synchronous methods block until the reply arrives. Each Begin method starts the same
 * request and returns an IAsyncResult, which must be handed to the matching End method to read the
 * reply.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace Ch11_AddWebServiceRef.localhost
{
    [WebServiceBindingAttribute(Name = "Service1Soap", Namespace = "http://tempuri.org/")]
    public class Service1 : SoapHttpClientProtocol
    {
        [DebuggerStepThrough()]
        public Service1()
        {
            // Every request goes to this endpoint unless Url is reassigned after construction.
            this.Url = "http://localhost/Ch11-UsingServiceHelp/Service1.asmx";
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/WebAdd", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [DebuggerStepThrough()]
        public int WebAdd(int input1, int input2)
        {
            // The name must match this method, because Invoke reads the SOAP attributes from the
            // named method; the arguments are sent in array order.
            object[] results = this.Invoke("WebAdd", new object[] { input1, input2 });
            // The return value comes back as the first array element and is converted to int.
            return IntegerType.FromObject(results[0]);
        }

        [DebuggerStepThrough()]
        public IAsyncResult BeginWebAdd(int input1, int input2, AsyncCallback callback, object asyncState)
        {
            return this.BeginInvoke("WebAdd", new object[] { input1, input2 }, callback, asyncState);
        }

        [DebuggerStepThrough()]
        public int EndWebAdd(IAsyncResult asyncResult)
        {
            // asyncResult must come from BeginWebAdd; EndInvoke waits for the reply if it has not
            // arrived yet.
            object[] results = this.EndInvoke(asyncResult);
            return IntegerType.FromObject(results[0]);
        }

        [SoapDocumentMethodAttribute("http://tempuri.org/WebSubtract", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        [DebuggerStepThrough()]
        public int WebSubtract(int input1, int input2)
        {
            object[] results = this.Invoke("WebSubtract", new object[] { input1, input2 });
            return IntegerType.FromObject(results[0]);
        }

        [DebuggerStepThrough()]
        public IAsyncResult BeginWebSubtract(int input1, int input2, AsyncCallback callback, object asyncState)
        {
            return this.BeginInvoke("WebSubtract", new object[] { input1, input2 }, callback, asyncState);
        }

        [DebuggerStepThrough()]
        public int EndWebSubtract(IAsyncResult asyncResult)
        {
            object[] results = this.EndInvoke(asyncResult);
            return IntegerType.FromObject(results[0]);
        }
    }
}
