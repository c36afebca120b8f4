// Stand-in for the marketplace's open API v2 (the calls of ShopeeSdkV2.Client), served on 127.0.0.1:
// keeps one shop's items, models, orders and shipping documents, and refuses a request whose sign is wrong.
using Newtonsoft.Json.Linq;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;

namespace ShopeeApi
{
    public class ShopeeApiServer : IDisposable
    {
        public readonly long PartnerId, ShopId;
        readonly string partnerKey;
        /// <summary>Authorization codes the shop owner has granted; each is good for one token.</summary>
        public readonly HashSet<string> Codes = new HashSet<string>();
        public readonly Dictionary<long, JObject> Items = new Dictionary<long, JObject>();
        /// <summary>The models of an item (by item_id), as get_model_list answers them.</summary>
        public readonly Dictionary<long, JArray> Models = new Dictionary<long, JArray>();
        public readonly Dictionary<string, JObject> Orders = new Dictionary<string, JObject>();
        /// <summary>Created shipping documents by order_sn + "/" + package_number.</summary>
        public readonly Dictionary<string, JObject> Documents = new Dictionary<string, JObject>();
        /// <summary>
        /// Access tokens stay in this set until the server is disposed, so they never expire here,
        /// unlike the real API's tokens, which lapse after the 14400 seconds that NewTokens
        /// reports.
        /// </summary>
        readonly HashSet<string> accessTokens = new HashSet<string>(), refreshTokens = new HashSet<string>();
        readonly HttpListener listener = new HttpListener();
        public readonly string Url;

        public ShopeeApiServer(long partnerId, string partnerKey, long shopId)
        {
            PartnerId = partnerId; this.partnerKey = partnerKey; ShopId = shopId;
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

        void Serve(HttpListenerContext context)
        {
            string path = context.Request.Url.AbsolutePath;
            var query = context.Request.QueryString;
            string body = new StreamReader(context.Request.InputStream).ReadToEnd();
            JObject input = body == "" ? new JObject() : JObject.Parse(body);
            foreach (string key in query.AllKeys) input[key] = query[key];
            bool auth = path.StartsWith("/api/v2/auth/");
            string baseString = query["partner_id"] + path + query["timestamp"] + (auth ? "" : query["access_token"] + query["shop_id"]);
            JObject reply;
            // Only the partner id and the sign are checked, so any signed timestamp passes, unlike
            // the real API, which refuses a timestamp more than five minutes old.
            if (query["partner_id"] != PartnerId.ToString() || query["sign"] != Sign(baseString))
                reply = Error("error_sign", "Wrong sign.");
            else if (!auth && (query["shop_id"] != ShopId.ToString() || !accessTokens.Contains(query["access_token"])))
                reply = Error("invalid_access_token", "Invalid access_token.");
            else
            {
                reply = Answer(path, input, out byte[] pdf);
                if (pdf != null)
                {
                    Send(context, 200, "application/pdf", pdf);
                    return;
                }
            }
            Send(context, reply["error"].ToString() == "" ? 200 : 403, "application/json", Encoding.UTF8.GetBytes(reply.ToString()));
        }

        JObject Answer(string path, JObject input, out byte[] pdf)
        {
            pdf = null;
            switch (path)
            {
                case "/api/v2/auth/token/get":
                    if (!Codes.Remove((string)input["code"]) || (long)input["shop_id"] != ShopId) return Error("error_auth", "Invalid code.");
                    return NewTokens();
                case "/api/v2/auth/access_token/get":
                    if (!refreshTokens.Remove((string)input["refresh_token"]) || (long)input["shop_id"] != ShopId) return Error("error_auth", "Invalid refresh_token.");
                    return NewTokens();
                case "/api/v2/product/get_item_base_info":
                    var items = ((string)input["item_id_list"]).Split(',').Select(long.Parse).Where(Items.ContainsKey).Select(id => Items[id]);
                    return Ok(new JObject { ["item_list"] = new JArray(items) });
                case "/api/v2/product/get_model_list":
                    if (!Models.TryGetValue((long)input["item_id"], out JArray models)) return Error("error_item_not_found", "Item not found.");
                    // tier_variation is always empty here, whereas the real call describes the
                    // item's variation tiers alongside its models.
                    return Ok(new JObject { ["tier_variation"] = new JArray(), ["model"] = models });
                case "/api/v2/order/get_order_list":
                    // Orders whose create_time or update_time lies in the range (and of the status asked), a page at a time; the cursor is the offset.
                    string field = (string)input["time_range_field"];
                    long from = (long)input["time_from"], to = (long)input["time_to"];
                    // The time range is taken as given, while the real API refuses a range wider
                    // than 15 days.
                    var listed = Orders.Values.Where(o => (long?)o[field] >= from && (long?)o[field] <= to && (input["order_status"] == null || (string)o["order_status"] == (string)input["order_status"])).ToList();
                    int offset = string.IsNullOrEmpty((string)input["cursor"]) ? 0 : int.Parse((string)input["cursor"]), size = (int)input["page_size"];
                    var page = listed.Skip(offset).Take(size).Select(o => new JObject { ["order_sn"] = o["order_sn"], ["order_status"] = o["order_status"] });
                    bool more = offset + size < listed.Count;
                    return Ok(new JObject { ["more"] = more, ["next_cursor"] = more ? (offset + size).ToString() : "", ["order_list"] = new JArray(page) });
                case "/api/v2/order/cancel_order":
                    if (!Orders.TryGetValue((string)input["order_sn"], out JObject cancelled)) return Error("error_not_found", "Order not found.");
                    if ((string)cancelled["order_status"] != "UNPAID" && (string)cancelled["order_status"] != "READY_TO_SHIP") return Error("error_status", "Order can not be cancelled in status " + cancelled["order_status"] + ".");
                    cancelled["order_status"] = "CANCELLED";
                    cancelled["cancel_by"] = "seller";
                    cancelled["cancel_reason"] = input["cancel_reason"];
                    return Ok(new JObject { ["update_time"] = DateTimeOffset.UtcNow.ToUnixTimeSeconds() });
                case "/api/v2/order/get_order_detail":
                    var orders = ((string)input["order_sn_list"]).Split(',').Where(Orders.ContainsKey).Select(sn => Orders[sn]);
                    return Ok(new JObject { ["order_list"] = new JArray(orders) });
                case "/api/v2/logistics/get_tracking_number":
                    // The tracking number the carrier gave the order's package (the one asked for, else the first that has one).
                    if (!Orders.TryGetValue((string)input["order_sn"], out JObject tracked)) return Error("error_not_found", "Order not found.");
                    var number = tracked["package_list"]?.Where(p => input["package_number"] == null || (string)p["package_number"] == (string)input["package_number"])
                        .Select(p => (string)p["tracking_number"]).FirstOrDefault(t => !string.IsNullOrEmpty(t));
                    if (number == null) return Error("logistics.tracking_number_invalid", "The order has no tracking number yet.");
                    return Ok(new JObject { ["tracking_number"] = number, ["first_mile_tracking_number"] = "" });
                case "/api/v2/logistics/create_shipping_document":
                    var created = new JArray();
                    foreach (var order in input["order_list"])
                    {
                        var result = new JObject { ["order_sn"] = order["order_sn"], ["package_number"] = order["package_number"] };
                        if (Package(order) == null) result["fail_error"] = "logistics.package_not_exist";
                        else Documents[order["order_sn"] + "/" + order["package_number"]] = new JObject { ["status"] = "READY", ["tracking_number"] = order["tracking_number"] };
                        created.Add(result);
                    }
                    return Ok(new JObject { ["result_list"] = created });
                case "/api/v2/logistics/get_shipping_document_result":
                    var results = new JArray();
                    foreach (var order in input["order_list"])
                    {
                        if (!Documents.TryGetValue(order["order_sn"] + "/" + order["package_number"], out JObject document))
                            return Error("logistics.shipping_document_should_create_first", "Create the shipping document first.");
                        results.Add(new JObject { ["order_sn"] = order["order_sn"], ["package_number"] = order["package_number"], ["status"] = document["status"] });
                    }
                    return Ok(new JObject { ["result_list"] = results });
                case "/api/v2/logistics/download_shipping_document":
                    // An entry names its document by order_sn (any package of the order) or by the tracking number it was created with.
                    var numbers = input["order_list"].Select(order => (string)order["order_sn"]).ToList();
                    var found = Documents.Where(d => numbers.Any(n => d.Key.StartsWith(n + "/") || (string)d.Value["tracking_number"] == n)).ToList();
                    if (found.Count == 0) return Error("logistics.shipping_document_not_found", "No shipping document for " + string.Join(",", numbers) + ".");
                    // The PDF is a single page that only prints each matched key and tracking
                    // number, where the real call returns the carrier's shipping label.
                    pdf = Pdf(string.Join(" ", found.Select(d => d.Key + " " + d.Value["tracking_number"])));
                    return null;
            }
            return Error("error_not_found", "Wrong path.");
        }

        JToken Package(JToken order)
        {
            return Orders.TryGetValue((string)order["order_sn"], out JObject found)
                ? found["package_list"]?.FirstOrDefault(p => (string)p["package_number"] == (string)order["package_number"]) : null;
        }

        JObject NewTokens()
        {
            string access = Guid.NewGuid().ToString("N"), refresh = Guid.NewGuid().ToString("N");
            accessTokens.Add(access);
            refreshTokens.Add(refresh);
            return new JObject { ["error"] = "", ["message"] = "", ["access_token"] = access, ["refresh_token"] = refresh, ["expire_in"] = 14400, ["shop_id_list"] = new JArray(ShopId) };
        }

        string Sign(string text)
        {
            using (var hmac = new HMACSHA256(Encoding.UTF8.GetBytes(partnerKey)))
                return string.Concat(hmac.ComputeHash(Encoding.UTF8.GetBytes(text)).Select(b => b.ToString("x2")));
        }

        static JObject Ok(JObject response) => new JObject { ["request_id"] = Guid.NewGuid().ToString("N"), ["error"] = "", ["message"] = "", ["response"] = response };

        static JObject Error(string error, string message) => new JObject { ["request_id"] = Guid.NewGuid().ToString("N"), ["error"] = error, ["message"] = message };

        /// <summary>A one-page PDF that prints the given line.</summary>
        static byte[] Pdf(string line)
        {
            string stream = "BT /F1 12 Tf 40 800 Td (" + line.Replace("(", "").Replace(")", "") + ") Tj ET";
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

        static void Send(HttpListenerContext context, int status, string type, byte[] data)
        {
            context.Response.StatusCode = status;
            context.Response.ContentType = type;
            context.Response.OutputStream.Write(data, 0, data.Length);
            context.Response.Close();
        }
    }
}
