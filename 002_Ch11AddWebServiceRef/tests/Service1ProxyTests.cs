/*
 * Each test starts the service as a separate mono process on a free loopback port, points the
 * generated proxy at it, and kills the process in Dispose. The tests call WebAdd and WebSubtract
 * both directly and through their Begin/End pairs. One test stops the service first, to check that
 * the failed call surfaces as a WebException.
 */
using System;
using System.Diagnostics;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Ch11_AddWebServiceRef.localhost;
using Xunit;

public class Service1ProxyTests : IDisposable
{
    readonly Process service;
    readonly Service1 proxy = new Service1();

    public Service1ProxyTests()
    {
        // Port 0 makes the system pick a free port, and the listener is stopped at once so the
        // service can bind that port.
        TcpListener free = new TcpListener(IPAddress.Loopback, 0);
        free.Start();
        int port = ((IPEndPoint)free.LocalEndpoint).Port;
        free.Stop();
        service = Process.Start(new ProcessStartInfo("mono", "Service1.exe " + port) { UseShellExecute = false, RedirectStandardOutput = true });
        // Blocks until the service writes its first line, so no call is sent before then.
        service.StandardOutput.ReadLine();
        proxy.Url = "http://localhost:" + port + "/Ch11-UsingServiceHelp/Service1.asmx";
    }

    public void Dispose()
    {
        // The last test may already have killed it.
        if (!service.HasExited)
            service.Kill();
    }

    [Fact]
    public void WebAddAndWebSubtractReturnTheServiceResults()
    {
        Assert.Equal(9, proxy.WebAdd(5, 4));
        Assert.Equal(-3, proxy.WebSubtract(4, 7));
    }

    [Fact]
    public void BeginEndFormsReturnTheServiceResults()
    {
        Assert.Equal(12, proxy.EndWebAdd(proxy.BeginWebAdd(5, 7, null, null)));
        Assert.Equal(2, proxy.EndWebSubtract(proxy.BeginWebSubtract(9, 7, null, null)));
    }

    [Fact]
    public void WithNoServiceTheCallFailsWithWebException()
    {
        service.Kill();
        service.WaitForExit();
        Assert.Throws<WebException>(() => proxy.WebAdd(5, 4));
    }
}
