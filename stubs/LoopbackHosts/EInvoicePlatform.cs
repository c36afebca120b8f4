// Stand-in for the e-invoice platforms (servers not to be had): the B2C API that EINV.SDK.Client and
// EZInvoice.InvoiceClient call with Basic authentication, and the signed /json API of EZInvoice.amegoClass.
// It keeps the invoices and allowances it is sent and answers look-ups, cancels and prints from them.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Drawing.Imaging;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace LoopbackHosts
{
    public class EInvoicePlatform : LoopbackServer
    {
        /// <summary>Accounts of the /json API: account id to app key, which signs each call.</summary>
        public Dictionary<string, string> AppKeys { get; } = new Dictionary<string, string>();
        /// <summary>The donation codes the platform knows, with their charities' names.</summary>
        public Dictionary<string, string> LoveCodes { get; } = new Dictionary<string, string>();

        private readonly Dictionary<string, JObject> _invoices = new Dictionary<string, JObject>();
        private readonly Dictionary<string, JObject> _allowances = new Dictionary<string, JObject>();
        private readonly Dictionary<string, string> _aesKeys = new Dictionary<string, string>();
        private readonly List<JObject> _awards = new List<JObject>();
        private readonly Random _random = new Random();
        private int _next;

        protected override (int, string, byte[]) Handle(HttpListenerRequest request, NameValueCollection form, byte[] body)
        {
            lock (this)
            {
                string[] path = request.Url.AbsolutePath.Trim('/').Split('/');
                if (path[0] == "json") return Json(Signed(path[1], form));
                if (path[0] == "files") return (200, "application/pdf", Pdf(Lines(Find(_invoices, path[1].Replace(".pdf", "")) ?? Find(_allowances, path[1].Replace(".pdf", "")))));
                string auth = request.Headers["Authorization"];
                if (auth == null || !auth.StartsWith("Basic ")) return Json(new { Message = "Authorization has been denied for this request." }, 401);
                string user = Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6))).Split(':')[0];
                string id = path.Length > 3 ? path[3] : null;
                string text = Encoding.UTF8.GetString(body);
                switch (request.HttpMethod + " " + path[2])
                {
                    case "GET Profile":
                        if (!_aesKeys.ContainsKey(user)) _aesKeys[user] = string.Concat(Enumerable.Range(0, 16).Select(i => _random.Next(256).ToString("X2")));
                        return Json(new { AESKey = _aesKeys[user] });
                    case "POST Invoice": return Json(Create(JObject.Parse(text), user));
                    case "GET Invoice": return Found(Find(_invoices, id), id);
                    case "GET Invoices":
                        DateTime from = Day(form["startDate"]), to = Day(form["endDate"]);
                        return Json(_invoices.Values.Where(i => Day((string)i["InvoiceDate"]) >= from && Day((string)i["InvoiceDate"]) <= to));
                    case "DELETE CancelInvoice":
                        var invoice = Find(_invoices, id);
                        if (invoice == null) return Found(null, id);
                        invoice["Canceled"] = true;
                        return Json(new { CancelInvoiceNumber = id, InvoiceDate = invoice["InvoiceDate"], CancelDate = Today, CancelReason = form["cancelReason"] });
                    case "POST Allowance":
                        var original = Find(_invoices, id);
                        return original == null ? Found(null, id) : Json(CreateAllowance(JObject.Parse(text), original));
                    case "GET Allowance": return Found(Find(_allowances, id), id);
                    case "DELETE CancelAllowance":
                        var allowance = Find(_allowances, id);
                        if (allowance == null) return Found(null, id);
                        allowance["Canceled"] = true;
                        return Json(new { CancelAllowanceNumber = id, AllowanceDate = allowance["AllowanceDate"], CancelDate = Today, CancelReason = form["cancelReason"] });
                    case "POST BatchPrint":
                        var jobs = JArray.Parse(text).Select(job => Find(_invoices, (string)job["InvoiceNumber"])).ToList();
                        if (jobs.Contains(null)) return Json(new { Message = "invoice not found" }, 404);
                        return (200, "application/pdf", Pdf(jobs.SelectMany(Lines).ToArray()));
                    case "GET QueryAwardList":
                        DateTime start = Day(form["startDate"]), end = Day(form["endDate"]);
                        return Json(_awards.Where(a => Period(a) >= new DateTime(start.Year, start.Month, 1) && Period(a) <= end));
                    case "POST UploadAwardList":
                        var added = AwardFile(text).Select(line => line.Split(','))
                            .Select(f => JObject.FromObject(new { InvoiceNumber = f[0], InvoiceYYYMM = f[1], DataType = f[2], PrizeAmt = decimal.Parse(f[3], CultureInfo.InvariantCulture) })).ToList();
                        _awards.AddRange(added);
                        return Json(added, 201);
                    case "GET QryLoveCode":
                        return Json(new { code = "200", msg = "", details = LoveCodes.Where(c => c.Key.Contains(form["q"]) || c.Value.Contains(form["q"])).Select(c => new { LoveCode = c.Key, SocialWelfareName = c.Value }) });
                    case "GET LoveCodeCheck": return Json(new { code = "200", msg = "", isExist = LoveCodes.ContainsKey(form["pCode"] ?? "") ? "Y" : "N" });
                    case "GET BarcodeCheck": return Json(new { code = "200", msg = "", isExist = IsPhoneBarcode(form["barCode"]) ? "Y" : "N" });
                }
                if (request.HttpMethod == "POST" && path[2].StartsWith("Reupload")) return Found(Find(_invoices, path[2].Substring(8)), path[2].Substring(8));
                return Json(new { Message = "No HTTP resource was found that matches the request URI." }, 404);
            }
        }

        /// <summary>The /json API: data signed with MD5(data + time + app key), answered with a code (0 for success) and msg.</summary>
        private object Signed(string operation, NameValueCollection form)
        {
            string data = form["data"] ?? "", time = form["time"] ?? "";
            if (!AppKeys.TryGetValue(form["invoice"] ?? "", out var key)) return new { code = 1, msg = "unknown account" };
            using (var md5 = MD5.Create())
                if (string.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes(data + time + key)).Select(b => b.ToString("x2"))) != form["sign"]) return new { code = 2, msg = "sign error" };
            var request = JToken.Parse(data);
            switch (operation)
            {
                case "c0401":
                    var created = Create((JObject)request, form["invoice"]);
                    created["Buyer"] = JObject.FromObject(new { Identifier = (string)request["BuyerIdentifier"], Name = (string)request["BuyerName"] });
                    string number = (string)created["InvoiceNumber"], random = (string)created["RandomNumber"];
                    return new
                    {
                        code = 0, msg = "", invoice_number = number, random_number = random,
                        invoice_time = DateTimeOffset.UtcNow.ToUnixTimeSeconds(),
                        barcode = RocPeriod(created) + number + random,
                        qrcode_left = number + RocDate(created) + random,
                        qrcode_right = "**" + string.Join(":", created["ProductItem"].Select(i => $"{i["Description"]}:{i["Quantity"]}:{i["UnitPrice"]}"))
                    };
                case "invoice_query":
                    var invoice = Find(_invoices, (string)request["invoice"]);
                    if (invoice == null) return new { code = 3, msg = "invoice not found" };
                    if (invoice["Canceled"] != null) return new { code = 4, msg = "invoice canceled" };
                    return new { code = 0, msg = "", data = new { invoice_number = invoice["InvoiceNumber"], invoice_date = invoice["InvoiceDate"], buyer_identifier = invoice["Buyer"]["Identifier"], buyer_name = invoice["Buyer"]["Name"], sales_amount = invoice["SalesAmount"] } };
                case "invoice_file":
                case "allowance_file":
                    string id = (string)(request["invoice"] ?? request["allowance_number"]);
                    if (Find(_invoices, id) == null && Find(_allowances, id) == null) return new { code = 3, msg = "not found" };
                    return new { code = 0, msg = "", data = new { file_url = Url + "files/" + id + ".pdf" } };
                case "invoice_print":
                    var printed = Find(_invoices, (string)request["invoice"]);
                    if (printed == null) return new { code = 3, msg = "invoice not found" };
                    return new { code = 0, msg = "", data = new { base64_data = Convert.ToBase64String(Picture(ImageFormat.Png, Lines(printed))) } };
                case "c0501": return Cancel(_invoices, request.Select(r => (string)r["CancelInvoiceNumber"]));
                case "d0501": return Cancel(_allowances, request.Select(r => (string)r["CancelAllowanceNumber"]));
                case "d0401":
                    foreach (JObject allowance in request)
                    {
                        if (Find(_invoices, (string)allowance["ProductItem"][0]["InvoiceNumber"]) == null) return new { code = 3, msg = "invoice not found" };
                        _allowances[(string)allowance["AllowanceNumber"]] = allowance;
                    }
                    return new { code = 0, msg = "" };
                case "allowance_status":
                    return new { code = 0, msg = "", data = request.Select(r => (string)r["allowance_number"]).Select(n => new { allowance_number = n, status = Find(_allowances, n) == null ? "not found" : Find(_allowances, n)["Canceled"] != null ? "canceled" : "issued" }) };
                case "barcode":
                    return IsPhoneBarcode((string)request["barcode"]) ? new { code = 0, msg = "" } : new { code = 5, msg = "barcode not valid" };
            }
            return new { code = 9, msg = "unknown operation" };
        }

        private JObject Create(JObject invoice, string user)
        {
            var now = DateTime.Now;
            string number = "AB" + (10000000 + ++_next);
            invoice["InvoiceNumber"] = number;
            invoice["InvoiceDate"] = now.ToString("yyyyMMdd");
            invoice["InvoiceTime"] = now.ToString("HH:mm:ss");
            invoice["RandomNumber"] = _random.Next(10000).ToString("D4");
            invoice["Seller"] = invoice["Seller"] ?? JObject.FromObject(new { Identifier = user, Name = user });
            invoice["ProductItem"] = invoice["ProductItem"] ?? invoice["Details"];
            long total = (long?)invoice["TotalAmount"] ?? (long)invoice["ProductItem"].Sum(i => (decimal)i["Amount"]);
            invoice["TotalAmount"] = total;
            if (((decimal?)invoice["SalesAmount"] ?? 0) == 0)
            {
                invoice["SalesAmount"] = (long)Math.Round(total / (1 + ((decimal?)invoice["TaxRate"] ?? 0.05m)), MidpointRounding.AwayFromZero);
                invoice["TaxAmount"] = total - (long)invoice["SalesAmount"];
            }
            return _invoices[number] = invoice;
        }

        private JObject CreateAllowance(JObject allowance, JObject invoice)
        {
            string number = "AL" + (10000000 + ++_next);
            allowance["AllowanceNumber"] = number;
            allowance["AllowanceDate"] = allowance["AllowanceDate"] ?? Today;
            // The items are kept in the platform's own model, whether posted in it or as Details
            // (itemName, itemPrice with tax, itemCount, and the split of that price: itemtaxAmt without tax,
            // amountWithTax the tax); the tax type not given is the original invoice's.
            var split = (allowance["Details"] ?? new JArray()).Where(item => item["itemtaxAmt"] != null && item["amountWithTax"] != null).ToList();
            allowance["ProductItem"] = new JArray((allowance["ProductItem"] ?? allowance["Details"]).Select(item => new JObject
            {
                ["OriginalInvoiceNumber"] = item["OriginalInvoiceNumber"] ?? invoice["InvoiceNumber"],
                ["OriginalInvoiceDate"] = item["OriginalInvoiceDate"] ?? invoice["InvoiceDate"],
                ["OriginalDescription"] = item["OriginalDescription"] ?? item["itemName"],
                ["Quantity"] = item["Quantity"] ?? item["itemCount"],
                ["UnitPrice"] = item["UnitPrice"] ?? item["itemtaxAmt"] ?? item["itemPrice"],
                ["Amount"] = item["Amount"] ?? (decimal)(item["itemtaxAmt"] ?? item["itemPrice"]) * (decimal)item["itemCount"],
                ["TaxType"] = item["TaxType"] ?? invoice["TaxType"] ?? 1
            }));
            allowance.Remove("Details");
            // Totals not given (or given as 0) are the platform's: the items' amounts, and the tax the client split off
            // (else 5% of the taxed ones).
            long total = (long)allowance["ProductItem"].Sum(i => (decimal)i["Amount"]);
            decimal taxed = allowance["ProductItem"].Where(i => (int)i["TaxType"] == 1).Sum(i => (decimal)i["Amount"]);
            if (((long?)allowance["TotalAmount"] ?? 0) == 0) allowance["TotalAmount"] = total;
            if (((long?)allowance["TaxAmount"] ?? 0) == 0)
                allowance["TaxAmount"] = split.Count > 0 ? (long)split.Sum(i => (decimal)i["amountWithTax"] * (decimal)i["itemCount"]) : (long)Math.Round(taxed * 0.05m, MidpointRounding.AwayFromZero);
            return _allowances[number] = allowance;
        }

        private static object Cancel(Dictionary<string, JObject> store, IEnumerable<string> numbers)
        {
            var list = numbers.ToList();
            if (list.Any(n => Find(store, n) == null)) return new { code = 3, msg = "not found" };
            foreach (var n in list) store[n]["Canceled"] = true;
            return new { code = 0, msg = "" };
        }

        private static JObject Find(Dictionary<string, JObject> store, string number) => number != null && store.TryGetValue(number, out var found) ? found : null;

        private static (int, string, byte[]) Found(JObject found, string number) =>
            found == null ? Json(new { Message = number + " not found", ExceptionMessage = number + " not found" }, 404) : Json(found);

        private static (int, string, byte[]) Json(object value, int status = 200) => Text(status, "application/json", JsonConvert.SerializeObject(value));

        private static string[] Lines(JObject document) => new[] { (string)(document["InvoiceNumber"] ?? document["AllowanceNumber"]), (string)(document["InvoiceDate"] ?? document["AllowanceDate"]), "Total " + document["TotalAmount"], (string)document["footerText"] ?? "" };

        /// <summary>The rows of the uploaded award list (text with one InvoiceNumber,InvoiceYYYMM,DataType,PrizeAmt row a line).</summary>
        private static IEnumerable<string> AwardFile(string multipart)
        {
            string file = multipart.Substring(multipart.IndexOf("\r\n\r\n", multipart.IndexOf("name=\"postFile\"")) + 4);
            return file.Substring(0, file.IndexOf("\r\n--")).Split(new[] { "\r\n", "\n" }, StringSplitOptions.RemoveEmptyEntries);
        }

        private static bool IsPhoneBarcode(string code) => Regex.IsMatch(code ?? "", @"^/[0-9A-Z.+\-]{7}$");

        private static string Today => DateTime.Now.ToString("yyyyMMdd");
        private static DateTime Day(string text) => DateTime.ParseExact(text.Replace("/", ""), "yyyyMMdd", CultureInfo.InvariantCulture);
        private static DateTime Period(JObject award) => new DateTime(int.Parse(((string)award["InvoiceYYYMM"]).Substring(0, 3)) + 1911, int.Parse(((string)award["InvoiceYYYMM"]).Substring(3, 2)), 1);
        private static string RocDate(JObject invoice) => (Day((string)invoice["InvoiceDate"]).Year - 1911) + ((string)invoice["InvoiceDate"]).Substring(4);
        private static string RocPeriod(JObject invoice) { var d = Day((string)invoice["InvoiceDate"]); return (d.Year - 1911) + (d.Month + d.Month % 2).ToString("D2"); }
    }
}
