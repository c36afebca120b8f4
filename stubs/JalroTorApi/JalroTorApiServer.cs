// Stand-in for the vendor's order and accounting API (the calls of JalroTor.Client), served on 127.0.0.1:
// keeps the orders of each queue and the accounting records, checks the login, encrypts the replies the vendor encrypts.
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;

namespace JalroTorApi
{
    public class JalroTorApiServer : IDisposable
    {
        /// <summary>The login the vendor gave: entpCode, entpID, entpPwd, otpBackNo.</summary>
        public readonly JObject Login;
        /// <summary>Orders by the query action that lists them (e.g. "unsendStoresQuery"); each row has completeOrderNo.</summary>
        public readonly Dictionary<string, List<JObject>> Queues = new Dictionary<string, List<JObject>>();
        /// <summary>Accounting records by path (e.g. "api/v2/accounting/order/C1105.scm"); each has COMPLETE_ORDER_NO.</summary>
        public readonly Dictionary<string, List<JObject>> Records = new Dictionary<string, List<JObject>>();
        static readonly string[] encrypted = { "unsendCompanyQuery", "stopSendingQuery", "recoverCompanyQuery" };
        readonly HttpListener listener = new HttpListener();
        public readonly string Url;

        public JalroTorApiServer(string entpID, string entpCode, string entpPwd, string otpBackNo)
        {
            Login = new JObject { ["entpCode"] = entpCode, ["entpID"] = entpID, ["entpPwd"] = entpPwd, ["otpBackNo"] = otpBackNo };
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Url = "http://127.0.0.1:" + ((IPEndPoint)probe.LocalEndpoint).Port + "/";
            probe.Stop();
            listener.Prefixes.Add(Url);
            listener.Start();
            listener.BeginGetContext(Next, null);
        }

        void Next(IAsyncResult result)
        {
            HttpListenerContext context;
            try { context = listener.EndGetContext(result); } catch (Exception) { return; }
            listener.BeginGetContext(Next, null);
            try { Serve(context); } catch (Exception) { context.Response.Abort(); }
        }

        public void Dispose() => listener.Close();

        public List<JObject> Queue(string action) => Queues.TryGetValue(action, out var rows) ? rows : Queues[action] = new List<JObject>();

        void Serve(HttpListenerContext context)
        {
            var input = JObject.Parse(new StreamReader(context.Request.InputStream).ReadToEnd());
            string path = context.Request.Url.AbsolutePath.TrimStart('/');
            JToken reply;
            if (!JToken.DeepEquals(input["loginInfo"], Login))
                reply = new JObject { ["basicCheckMsgList"] = new JArray("登入失敗", ":帳號、密碼或OTP錯誤") };
            else if (Records.TryGetValue(path, out var records))
                reply = new JArray(records.Where(r => Matches(r, "COMPLETE_ORDER_NO", (string)input["orderNo"])));
            else
                reply = Answer((string)input["doAction"], input);
            byte[] data = Encoding.UTF8.GetBytes(reply.ToString());
            context.Response.ContentType = "application/json";
            context.Response.OutputStream.Write(data, 0, data.Length);
            context.Response.Close();
        }

        JObject Answer(string action, JObject input)
        {
            if (input["sendInfo"] is JObject filter)
            {
                string orderNo = (string)filter.Properties().FirstOrDefault(p => p.Name.EndsWith("orderNo"))?.Value;
                var rows = new JArray(Queue(action).Where(r => Matches(r, "completeOrderNo", orderNo)));
                return new JObject { ["dataList"] = encrypted.Contains(action) ? Encrypt(rows.ToString()) : (JToken)rows };
            }
            // A list action works on the orders of its query's queue: unsendStoresFinish on unsendStoresQuery.
            var verb = Regex.Match(action, "(Confirm|CheckGoods|CombineBox|Finish|PrintPdf|SaveMsg)$").Value;
            var queue = Queue(action.Substring(0, action.Length - verb.Length) + "Query");
            var done = new JArray();
            var undo = new JArray();
            foreach (var entry in input["sendInfoList"])
            {
                var row = queue.FirstOrDefault(r => (string)r["completeOrderNo"] == (string)entry["completeOrderNo"]);
                (row == null ? undo : done).Add(entry["completeOrderNo"]);
                if (row != null && (verb == "Confirm" || verb == "Finish"))
                {
                    queue.Remove(row);
                    if (action.StartsWith("unsend")) Queue("sending" + Regex.Match(action, "Company|Stores|Third").Value + "Query").Add(row);
                }
            }
            var reply = new JObject { ["undoCnt"] = undo.Count.ToString(), ["undoList"] = undo };
            if (verb == "PrintPdf")
            {
                reply["pdfData"] = done.Count == 0 ? "" : Convert.ToBase64String(Pdf(string.Join(" ", done)));
                return reply;
            }
            string name = action == "stopSendingConfirm" ? "ok" : verb == "CheckGoods" || verb == "SaveMsg" ? "saveMsgOk" : verb == "CombineBox" ? "combineOk" : "confirmOk";
            reply[name + "Cnt"] = done.Count.ToString();
            reply[name + "List"] = done;
            return new JObject { ["resultInfo"] = reply };
        }

        static bool Matches(JObject row, string field, string orderNo) => string.IsNullOrEmpty(orderNo) || ((string)row[field] ?? "").StartsWith(orderNo);

        /// <summary>AES (ECB, PKCS7) with the login password right-padded with '0' to 16 characters, as Base64.</summary>
        string Encrypt(string text)
        {
            using (var aes = Aes.Create())
            {
                aes.Key = Encoding.UTF8.GetBytes(((string)Login["entpPwd"]).PadRight(16, '0'));
                aes.Mode = CipherMode.ECB;
                byte[] data = Encoding.UTF8.GetBytes(text);
                return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length));
            }
        }

        /// <summary>A one-page PDF that prints the given line.</summary>
        static byte[] Pdf(string line)
        {
            string stream = "BT /F1 12 Tf 40 800 Td (" + line + ") Tj ET";
            string[] objects = {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Contents 4 0 R /Resources << /Font << /F1 5 0 R >> >> >>",
                "<< /Length " + stream.Length + " >>\nstream\n" + stream + "\nendstream",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>" };
            var text = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objects.Length; i++)
            {
                offsets.Add(text.Length);
                text.Append(i + 1).Append(" 0 obj\n").Append(objects[i]).Append("\nendobj\n");
            }
            int xref = text.Length;
            text.Append("xref\n0 ").Append(objects.Length + 1).Append("\n0000000000 65535 f \n");
            foreach (int offset in offsets) text.Append(offset.ToString("D10")).Append(" 00000 n \n");
            text.Append("trailer\n<< /Size ").Append(objects.Length + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            return Encoding.ASCII.GetBytes(text.ToString());
        }
    }
}
