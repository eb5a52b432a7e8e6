/*
 * Stand-in: a small working replacement for the SOAP service that 002's proxy calls,
 * http://localhost/Ch11-UsingServiceHelp/Service1.asmx (SOAP 1.1, document/literal, wrapped,
 * namespace http://tempuri.org/). WebAdd and WebSubtract return the sum and the difference of
 * input1 and input2. Debian's xsp4 does not start under this Mono, so the service answers on
 * HttpListener itself. Usage: Service1.exe [port] (80 unless given).
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Xml;

/// <summary>
/// Serves requests one at a time in an endless loop, reading the operation name and both integers
/// from the SOAP body. Any failure, such as malformed XML, a missing input or an unknown operation,
/// answers HTTP 500 with an empty body rather than with a SOAP fault like ASP.NET's.
/// </summary>
static class Service1
{
    const string Soap = "http://schemas.xmlsoap.org/soap/envelope/";
    const string Tempuri = "http://tempuri.org/";

    static void Main(string[] args)
    {
        string port = args.Length > 0 ? args[0] : "80";
        HttpListener listener = new HttpListener();
        listener.Prefixes.Add("http://localhost:" + port + "/Ch11-UsingServiceHelp/");
        listener.Start();
        Console.WriteLine("Service1.asmx listening on port " + port);
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            try
            {
                Answer(context);
            }
            catch (Exception e)
            {
                Console.WriteLine(e.Message);
                context.Response.StatusCode = 500;
                context.Response.Close();
            }
        }
    }

    static void Answer(HttpListenerContext context)
    {
        XmlDocument request = new XmlDocument();
        request.Load(context.Request.InputStream);
        XmlNamespaceManager ns = new XmlNamespaceManager(request.NameTable);
        ns.AddNamespace("soap", Soap);
        ns.AddNamespace("t", Tempuri);
        XmlNode call = request.SelectSingleNode("/soap:Envelope/soap:Body/t:*", ns);
        int input1 = XmlConvert.ToInt32(call.SelectSingleNode("t:input1", ns).InnerText);
        int input2 = XmlConvert.ToInt32(call.SelectSingleNode("t:input2", ns).InnerText);
        int result;
        if (call.LocalName == "WebAdd")
            result = input1 + input2;
        else if (call.LocalName == "WebSubtract")
            result = input1 - input2;
        else
            throw new InvalidOperationException("Unknown operation " + call.LocalName);
        string body = "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + Soap + "\"><soap:Body><"
            + call.LocalName + "Response xmlns=\"" + Tempuri + "\"><" + call.LocalName + "Result>" + XmlConvert.ToString(result)
            + "</" + call.LocalName + "Result></" + call.LocalName + "Response></soap:Body></soap:Envelope>";
        byte[] bytes = Encoding.UTF8.GetBytes(body);
        context.Response.ContentType = "text/xml; charset=utf-8";
        context.Response.ContentLength64 = bytes.Length;
        context.Response.OutputStream.Write(bytes, 0, bytes.Length);
        context.Response.Close();
    }
}
