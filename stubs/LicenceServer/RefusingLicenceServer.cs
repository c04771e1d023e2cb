// Stand-in for the registration (licence) server that the SOAP proxy of 007 (NorlaRia.UIComponents.zalrozo.com.dreg.Service)
// calls. It listens on this machine only and answers every request with a SOAP fault: it always refuses, it never registers,
// makes or accepts a key.
using System;
using System.Net;
using System.Text;
using System.Threading;

namespace LicenceServer
{
    public sealed class RefusingLicenceServer : IDisposable
    {
        /// <summary>The address the proxy's setting (Base_com_zalrozo_Service) points at by default.</summary>
        public const string DefaultUrl = "http://127.0.0.1:18731/dreg/Service.asmx";

        public const string RefusalText = "Registration refused";

        private readonly HttpListener listener = new HttpListener();
        private int requests;

        public RefusingLicenceServer(string url = DefaultUrl)
        {
            Uri uri = new Uri(url);
            listener.Prefixes.Add(uri.Scheme + "://" + uri.Host + ":" + uri.Port + "/");
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        /// <summary>Number of requests refused so far.</summary>
        public int Requests { get { return requests; } }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) { return; }
                Interlocked.Increment(ref requests);
                byte[] body = Encoding.UTF8.GetBytes(
                    "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\">" +
                    "<soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>" + RefusalText +
                    "</faultstring></soap:Fault></soap:Body></soap:Envelope>");
                context.Response.StatusCode = 500;
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.OutputStream.Write(body, 0, body.Length);
                context.Response.Close();
            }
        }

        public void Dispose()
        {
            listener.Close();
        }
    }
}
