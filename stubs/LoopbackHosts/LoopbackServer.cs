// Base of the loopback stand-ins for outside servers: an HttpListener on 127.0.0.1 at a free port,
// started in-process by whoever uses it (a test, or a host program's setting pointed at Url).
using System;
using System.Collections.Specialized;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Web;

namespace LoopbackHosts
{
    public abstract class LoopbackServer : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        public string Url { get; }

        protected LoopbackServer()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Url = $"http://127.0.0.1:{((IPEndPoint)probe.LocalEndpoint).Port}/";
            probe.Stop();
            _listener.Prefixes.Add(Url);
            _listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        /// <summary>One request: its form holds the query and a url-encoded body; returns the status, content type and body.</summary>
        protected abstract (int, string, byte[]) Handle(HttpListenerRequest request, NameValueCollection form, byte[] body);

        private void Serve()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try { context = _listener.GetContext(); } catch (Exception) { return; }
                var request = context.Request;
                var body = new MemoryStream();
                request.InputStream.CopyTo(body);
                var form = HttpUtility.ParseQueryString(request.Url.Query);
                if ((request.ContentType ?? "").StartsWith("application/x-www-form-urlencoded"))
                    form.Add(HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body.ToArray())));
                (int status, string type, byte[] bytes) reply;
                try { reply = Handle(request, form, body.ToArray()); }
                catch (Exception ex) { reply = (500, "text/plain", Encoding.UTF8.GetBytes(ex.Message)); }
                context.Response.StatusCode = reply.status;
                context.Response.ContentType = reply.type;
                context.Response.OutputStream.Write(reply.bytes, 0, reply.bytes.Length);
                context.Response.Close();
            }
        }

        protected static (int, string, byte[]) Text(int status, string type, string text) => (status, type + "; charset=utf-8", Encoding.UTF8.GetBytes(text));

        /// <summary>A one-page PDF of the given lines, laid out by the Aspose.Pdf stand-in.</summary>
        protected static byte[] Pdf(params string[] lines)
        {
            var document = new Aspose.Pdf.Document();
            var page = document.Pages.Add();
            foreach (var line in lines) page.Paragraphs.Add(new Aspose.Pdf.Text.TextFragment(line));
            var output = new MemoryStream();
            document.Save(output);
            return output.ToArray();
        }

        /// <summary>An image of the given lines, in the given format.</summary>
        protected static byte[] Picture(ImageFormat format, params string[] lines)
        {
            using (var bitmap = new Bitmap(400, 40 + 20 * lines.Length))
            using (var g = Graphics.FromImage(bitmap))
            using (var font = new Font(FontFamily.GenericSansSerif, 12))
            {
                g.Clear(Color.White);
                for (int i = 0; i < lines.Length; i++) g.DrawString(lines[i], font, Brushes.Black, 10, 20 + 20 * i);
                var output = new MemoryStream();
                bitmap.Save(output, format);
                return output.ToArray();
            }
        }

        public void Dispose() => _listener.Close();
    }
}
