/*
 * Wraps a JSON-over-HTTP electronic invoice service. Each request method builds a JSON payload
 * from its arguments or DataTables and signs it. It then POSTs the payload as form fields to a
 * fixed path under the caller's base URL and reports the result as a bool, with details passed
 * back through ref parameters. Every request sends the same four fields: invoice (the account),
 * data, time and sign. The sign field is the lowercase hex MD5 of data + time + app key, built
 * with the shared ToHexString helper. A call succeeds only when the HTTP status is OK and the
 * reply's "code" is "0". fun_jsond0401 makes two calls in a row: it looks an invoice up, then
 * posts an allowance against it.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Net;
using RestSharp;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System.Security.Cryptography;
using System.Globalization;

namespace EZInvoice
{
    /// <summary>
    /// Holds no per-call state apart from the helper instance below. Every method creates its own
    /// RestClient and RestRequest, so calls don't share request objects.
    /// </summary>
    public class amegoClass
    {
        myClass1 myClass = new myClass1();

        /// <summary>
        /// Issues an invoice through /json/c0401. Header values come only from dtSeller.Rows[0],
        /// and line items come from every row of dtItem. On success one row holding the returned
        /// invoice data is appended to refdt, which must already define the columns written below.
        /// An empty dtSeller throws at Rows[0], the catch handles it, and the method returns false.
        /// </summary>
        public bool fun_jsonc0401(DataTable dtSeller, DataTable dtItem, string strUrl, string strUserInvoice, string strUserAppKey, ref DataTable refdt, ref string errMessage)
        {
            try
            {
                // SecurityProtocol is a process-wide static setting. Assigning it here changes the
                // allowed protocols for later ServicePointManager-based connections in the whole
                // process, not just this request. Every method repeats the assignment, so any of
                // them can be the first call.
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                // The endpoint is strUrl with a fixed path appended, so strUrl is expected to be
                // the bare base address of the service.
                var client = new RestClient(strUrl + "/json/c0401");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                // The account name is sent as the "invoice" form field. The app key is never sent;
                // it only feeds the signature.
                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                // Default header tax type. It is kept when FreeTaxSalesAmount is zero or less,
                // because only the two checks below replace it. ZeroTaxSalesAmount plays no part
                // in choosing it.
                string TaxType = "1";
                var lstDetail = new List<object>();
                // Each item row becomes one ProductItem entry. The row's own TaxType column is
                // copied as is, independent of the header TaxType worked out below. A missing
                // column makes the indexer throw, and the catch turns that into false. An empty
                // dtItem sends an empty array.
                foreach (DataRow dr in dtItem.Rows)
                {
                    lstDetail.Add(new
                    {
                        Description = dr["Description"],
                        Quantity = dr["Quantity"],
                        UnitPrice = dr["UnitPrice"],
                        Amount = dr["Amount"],
                        Unit = dr["Unit"],
                        TaxType = dr["TaxType"]
                    });
                }

                if (myClass.ToDoubleSafe(dtSeller.Rows[0]["FreeTaxSalesAmount"].ToString()) > 0 && myClass.ToDoubleSafe(dtSeller.Rows[0]["SalesAmount"].ToString()) == 0)
                {//免稅
                    TaxType = "3";
                }

                // Example: FreeTaxSalesAmount 200 with SalesAmount 1000 selects "9". SalesAmount
                // cannot be both 0 and above 0, so at most one of the two assignments runs.
                if (myClass.ToDoubleSafe(dtSeller.Rows[0]["FreeTaxSalesAmount"].ToString()) > 0 && myClass.ToDoubleSafe(dtSeller.Rows[0]["SalesAmount"].ToString()) > 0)
                {//複合課稅
                    TaxType = "9";
                }

                string data = "";

                // The carrier and NPOBAN keys go into the payload only when CarrierID1 or NPOBAN
                // holds non-blank text after trimming. Otherwise the else branch leaves those four
                // keys out of the JSON completely instead of sending them empty.
                if (dtSeller.Rows[0]["CarrierID1"].ToString().Trim() != "" || dtSeller.Rows[0]["NPOBAN"].ToString().Trim() != "")
                {
                    // Every header value except TaxType and TaxRate is copied straight from the
                    // DataRow as an object. The JSON type of each value therefore follows the
                    // column's runtime type.
                    var objDP5 = new
                    {
                        OrderId = dtSeller.Rows[0]["OrderId"],
                        BuyerIdentifier = dtSeller.Rows[0]["BuyerIdentifier"],
                        BuyerName = dtSeller.Rows[0]["BuyerName"],
                        BuyerEmailAddress = dtSeller.Rows[0]["BuyerEmailAddress"],
                        mainremark = dtSeller.Rows[0]["mainremark"],
                        CarrierType = dtSeller.Rows[0]["CarrierType"],
                        CarrierID1 = dtSeller.Rows[0]["CarrierID1"],
                        CarrierID2 = dtSeller.Rows[0]["CarrierID2"],
                        NPOBAN = dtSeller.Rows[0]["NPOBAN"],
                        ProductItem = lstDetail,
                        SalesAmount = dtSeller.Rows[0]["SalesAmount"],
                        FreeTaxSalesAmount = dtSeller.Rows[0]["FreeTaxSalesAmount"],
                        ZeroTaxSalesAmount = dtSeller.Rows[0]["ZeroTaxSalesAmount"],
                        TaxType = TaxType,
                        TaxRate = "0.05",
                        TaxAmount = dtSeller.Rows[0]["TaxAmount"],
                        TotalAmount = dtSeller.Rows[0]["TotalAmount"],
                        DetailVat = dtSeller.Rows[0]["DetailVat"]
                    };
                    // This exact serialized string is both posted and hashed. It must not be
                    // rebuilt or reformatted between signing and sending, or the data sent would
                    // no longer match the data signed.
                    data = JsonConvert.SerializeObject(objDP5);
                }
                else
                {
                    // Same header as the branch above, minus CarrierType, CarrierID1, CarrierID2
                    // and NPOBAN. mainremark comes before BuyerEmailAddress here, so key order in
                    // the JSON differs between the two branches.
                    var objDP5 = new
                    {
                        OrderId = dtSeller.Rows[0]["OrderId"],
                        BuyerIdentifier = dtSeller.Rows[0]["BuyerIdentifier"],
                        BuyerName = dtSeller.Rows[0]["BuyerName"],
                        mainremark = dtSeller.Rows[0]["mainremark"],
                        BuyerEmailAddress = dtSeller.Rows[0]["BuyerEmailAddress"],
                        ProductItem = lstDetail,
                        SalesAmount = dtSeller.Rows[0]["SalesAmount"],
                        FreeTaxSalesAmount = dtSeller.Rows[0]["FreeTaxSalesAmount"],
                        ZeroTaxSalesAmount = dtSeller.Rows[0]["ZeroTaxSalesAmount"],
                        TaxType = TaxType,
                        TaxRate = "0.05",
                        TaxAmount = dtSeller.Rows[0]["TaxAmount"],
                        TotalAmount = dtSeller.Rows[0]["TotalAmount"],
                        DetailVat = dtSeller.Rows[0]["DetailVat"]
                    };
                    data = JsonConvert.SerializeObject(objDP5);
                }

                // The timestamp is whole Unix seconds in UTC. The long cast drops the fraction, so
                // 1.9 elapsed seconds becomes 1.
                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                // The signing input is a plain concatenation with no separators: the JSON text,
                // then the decimal timestamp, then the app key.
                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                // ToHexString returns uppercase pairs, so ToLower turns for example "0AFF" into
                // "0aff". The sign field ends up as 32 lowercase hex characters.
                sign = ToHexString(cypherTextBytes).ToLower();

                // With Method.POST, RestSharp sends these AddParameter values as form fields in
                // the request body, not as JSON.
                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                // RestSharp's Execute reports HTTP errors through StatusCode and Content rather
                // than throwing. The status check below is therefore the only place non-OK replies
                // are detected.
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                // The compared text is the enum name, uppercased. HttpStatusCode.OK gives "OK",
                // and NotFound gives "NOTFOUND", which is what then appears in the network error
                // message.
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                // The body is parsed before the status check. A body that is not a JSON object
                // throws here, and the catch returns the parser's message instead of the
                // status-code message below.
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    // If "code" or "msg" is missing, the indexer returns null and ToString throws
                    // into the catch. Any code other than "0" counts as a rejection, and the
                    // service's own msg and code are put into errMessage.
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "開立發票錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    // NewRow only creates a detached row with refdt's schema. The row joins the
                    // table at Rows.Add below, so an exception while filling it leaves refdt
                    // unchanged.
                    DataRow newRow = refdt.NewRow();
                    newRow["code"] = jPlantOption["code"].ToString().Trim();  //回傳API代碼
                    newRow["msg"] = jPlantOption["msg"].ToString().Trim();   //回傳API訊息
                    newRow["invoice_number"] = jPlantOption["invoice_number"].ToString().Trim();  //發票號碼
                    newRow["invoice_time"] = jPlantOption["invoice_time"].ToString().Trim();   //發票時間
                    newRow["random_number"] = jPlantOption["random_number"].ToString().Trim();   //發票隨機碼
                    newRow["barcode"] = jPlantOption["barcode"].ToString().Trim();   //發票BarCode
                    newRow["qrcode_left"] = jPlantOption["qrcode_left"].ToString().Trim();  //發票QRCode-左QRCODE
                    newRow["qrcode_right"] = jPlantOption["qrcode_right"].ToString().Trim();   //發票QRCode-右QRCODE
                    // Checking the property first avoids the null that the indexer would return
                    // for an absent key. When the key is missing, the column keeps the row's
                    // default value.
                    if (jPlantOption.Property("base64_data") != null) //列印發票才有此欄位  有此欄位
                    {
                        newRow["base64_data"] = jPlantOption["base64_data"].ToString().Trim();  //PNG格式Base64字串
                    }
                    refdt.Rows.Add(newRow);
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }

                // errMessage is never cleared on success. Callers should decide by the return
                // value, not by whether errMessage is empty.
                return true;
            }
            catch (Exception e)
            {
                // Only the exception text is kept; the type and stack trace are dropped. Parse
                // failures, missing columns and missing JSON keys all end up here.
                errMessage = e.Message;
                return false;
            }
        }

        /// <summary>
        /// Writes each byte as two uppercase hex digits in array order. For example, {0x0A, 0xFF}
        /// gives "0AFF". An empty array gives "".
        /// </summary>
        public static string ToHexString(byte[] bytes)
        {
            StringBuilder returnStr = new StringBuilder();

            foreach (byte value in bytes)
            {
                // "X2" pads to two digits, so 0x0A becomes "0A" and not "A". Every byte therefore
                // adds exactly two characters, which keeps an MD5 signature at 32.
                returnStr.Append(value.ToString("X2"));
            }

            return returnStr.ToString();
        }

        /// <summary>
        /// Asks /json/invoice_file for a file of one invoice and passes back its download URL
        /// through ref_str_filehttp. int_download_style is sent unchanged as download_type.
        /// ref_str_filehttp is assigned only on the success path.
        /// </summary>
        public bool fun_jsoninvoice_file(string strUrl, string strUserInvoice, string strUserAppKey, string str_invoice_number, int int_download_style, ref string ref_str_filehttp, ref string errMessage)
        {
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/invoice_file");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                // The key names must match what the endpoint reads. "type" is always "invoice"
                // here.
                var objDP5 = new
                {
                    type = "invoice",
                    invoice = str_invoice_number,
                    download_type = int_download_style
                };

                string data = JsonConvert.SerializeObject(objDP5);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                // Same signing scheme as fun_jsonc0401: MD5 over this payload text, the timestamp
                // and the app key.
                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                // As in fun_jsonc0401, a body that is not a JSON object throws before the status
                // is examined.
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "下載發票檔案錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    //========================解析 "data":{"file_url":"下載發票檔案的網址"}
                    JObject jData = JsonConvert.DeserializeObject<JObject>(jPlantOption["data"].ToString().Trim());

                    // The "data" token was turned back into text and parsed again on the line
                    // above. That works whether the service sends it as a nested object or as a
                    // JSON-encoded string. A missing file_url throws and ends in the catch.
                    ref_str_filehttp = jData["file_url"].ToString().Trim();
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }

                return true;
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }

        //發票列印  for  共通
        public bool fun_jsoninvoice_print(string strUrl, string strUserInvoice, string strUserAppKey, string str_invoice_number, int int_printer_type, int int_print_invoice_type, int int_print_invoice_detail, ref string refs_base64_data, ref string errMessage)
        {
            // Fetches printable content for one invoice from /json/invoice_print as a Base64
            // string through refs_base64_data. The printer and invoice-type numbers are passed to
            // the service unchanged.
            try
            {
                // Cleared first, so every failure path hands back an empty string instead of
                // whatever the caller passed in.
                refs_base64_data = "";
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/invoice_print");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                string data = "";
                // Only printer type 2 adds print_invoice_detail. Any other value takes the else
                // branch, which leaves that key out. print_invoice_rule is fixed at 1 in both
                // branches.
                if (int_printer_type == 2) //熱感
                {
                    var objDP5 = new
                    {
                        type = "invoice",
                        invoice = str_invoice_number,
                        printer_type = int_printer_type,
                        print_invoice_type = int_print_invoice_type,
                        print_invoice_rule = 1,
                        print_invoice_detail = int_print_invoice_detail
                    };
                    data = JsonConvert.SerializeObject(objDP5);
                }
                else  //雷射
                {
                    var objDP5 = new
                    {
                        type = "invoice",
                        invoice = str_invoice_number,
                        printer_type = int_printer_type,
                        print_invoice_type = int_print_invoice_type,
                        print_invoice_rule = 1
                    };
                    data = JsonConvert.SerializeObject(objDP5);
                }

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                // The parse comes before the status check here too, so a non-JSON reply yields the
                // parser's message.
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "發票列印取碼錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    JObject jData = JsonConvert.DeserializeObject<JObject>(jPlantOption["data"].ToString().Trim());

                    // Here base64_data is read from inside the nested "data" object. In
                    // fun_jsonc0401 it sits at the top level of the reply.
                    refs_base64_data = jData["base64_data"].ToString().Trim();
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }

                return true;
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }

        /*---C0501 作廢發票---*/
        public bool fun_jsonc0501(string strUrl, string strUserInvoice, string strUserAppKey, DataTable dtRS, ref string errMessage)
        {
            // Voids every invoice number listed in dtRS with one request to /json/c0501. The whole
            // batch gets a single code, so there is no result for each number and one rejection
            // fails the call for all of them.
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/c0501");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var lstDetail = new List<object>();
                foreach (DataRow dr in dtRS.Rows)
                {
                    lstDetail.Add(new
                    {
                        CancelInvoiceNumber = dr["CancelInvoiceNumber"]
                    });
                }
                
                // The payload is a JSON array, not an object. Two rows give
                // [{"CancelInvoiceNumber":...},{"CancelInvoiceNumber":...}], and an empty dtRS
                // sends "[]".
                string data = JsonConvert.SerializeObject(lstDetail);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "作廢發票錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    // Success is returned from inside the OK branch. Nothing is read from the
                    // reply beyond code and msg.
                    return true;
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }

            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }

        /// <summary>
        /// Two requests in sequence. The first looks up str_invoice_number to get its date and
        /// buyer details. The second posts allowance str_allowance_number for InvRetAmt, which is
        /// treated as a tax-included integer amount and split at a 5 percent rate. If the lookup
        /// fails, no allowance request is sent.
        /// </summary>
        public bool fun_jsond0401(string strUrl, string strUserInvoice, string strUserAppKey, string str_allowance_number, string str_invoice_number, int InvRetAmt, ref string errMessage)
        {
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                // The first request goes to invoice_query and not d0401. Its reply supplies the
                // invoice date and buyer fields that the allowance payload needs.
                var client = new RestClient(strUrl + "/json/invoice_query");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var objDP5 = new
                {
                    type = "invoice",
                    invoice = str_invoice_number
                };

                string data = JsonConvert.SerializeObject(objDP5);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();

                // Declared outside the branch because the second request, after the if/else, uses
                // them. They are filled only when the lookup succeeds.
                string s_invoice_date = "";
                string sBuyerIdentifier = "";
                string sBuyerName = "";

                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        // A lookup rejection is reported as the invoice no longer being open to
                        // allowance, carrying the service's msg and code.
                        errMessage = "發票已無法折讓:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    JObject jData = JsonConvert.DeserializeObject<JObject>(jPlantOption["data"].ToString().Trim());

                    // Missing invoice_date, buyer_identifier or buyer_name keys throw into the
                    // catch, which stops the method before any allowance is posted.
                    s_invoice_date = jData["invoice_date"].ToString().Trim();
                    sBuyerIdentifier = jData["buyer_identifier"].ToString().Trim();
                    sBuyerName = jData["buyer_name"].ToString().Trim();
                    int iSalesAmount = myClass.CINT_X(jData["sales_amount"].ToString().Trim());
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }


                // The second request gets its own client. It is signed with the same account and
                // app key but with a new timestamp taken below.
                var client1 = new RestClient(strUrl + "/json/d0401");
                client1.Timeout = -1;
                var request1 = new RestRequest(Method.POST);

                // Example: 105 gives 105 / 1.05 = 100 and tax 5. 100 gives 95.238…, rounded to 95,
                // with tax 5. 10 gives 9.52…, rounded to 10, with tax 0.
                int iUnitPrice = Convert.ToInt32(Math.Round(((double)InvRetAmt / 1.05), MidpointRounding.AwayFromZero));
                // The tax is taken as the remainder, so iUnitPrice + iTaxAmount always adds back
                // to InvRetAmt exactly.
                int iTaxAmount = InvRetAmt - iUnitPrice;

                var lstDetail = new List<object>();
                // A single line item with quantity 1 covers the whole allowance. The original
                // invoice number and the looked-up date tie it to that invoice.
                lstDetail.Add(new
                {
                    InvoiceDate = s_invoice_date,
                    InvoiceNumber = str_invoice_number,
                    Description = "折讓商品",
                    Quantity = 1,
                    UnitPrice = iUnitPrice,
                    Amount = iUnitPrice,
                    Tax = iTaxAmount,
                    TaxType = 1
                });
                // Taken from the local clock, not UTC, as an 8-digit yyyyMMdd. The invariant
                // culture keeps the Gregorian calendar and ASCII digits whatever the machine's
                // culture.
                string s_allowance_date = DateTime.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture);

                var lstAll = new List<object>();
                // The payload is an array with one allowance. TotalAmount carries the pre-tax
                // amount, and TaxAmount the remainder worked out above.
                lstAll.Add(new
                {
                    AllowanceNumber = str_allowance_number,
                    AllowanceDate = s_allowance_date,   //"20220414"
                    Tax = "2",
                    BuyerIdentifier = sBuyerIdentifier,
                    BuyerName = sBuyerName,
                    ProductItem = lstDetail,
                    TaxAmount = iTaxAmount,
                    TotalAmount = iUnitPrice
                });

                string data1 = JsonConvert.SerializeObject(lstAll);

                // A new timestamp because the lookup call came first. The signature must use the
                // same time value that is posted with this request.
                DateTimeOffset now1 = DateTimeOffset.UtcNow;
                DateTimeOffset time19701 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp1 = (long)(now1 - time19701).TotalSeconds;
                string time1 = timestamp1.ToString();

                string strMD51 = data1 + time1 + sAppKey;

                string sign1 = "";
                //計算MD5字串
                MD5 md51 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes1 = Encoding.UTF8.GetBytes(strMD51);
                //進行MD5加密
                byte[] cypherTextBytes1 = md51.ComputeHash(orgTextBytes1);

                sign1 = ToHexString(cypherTextBytes1).ToLower();

                request1.AddParameter("invoice", invoice);
                request1.AddParameter("data", data1);
                request1.AddParameter("time", time1);
                request1.AddParameter("sign", sign1);
                IRestResponse response1 = client1.Execute(request1);
                string responseBody1 = response1.Content;
                string statusCode1 = response1.StatusCode.ToString().Trim().ToUpper();
                // This second reply is judged on its own. The lookup's success does not carry
                // over.
                JObject jPlantOption1 = JsonConvert.DeserializeObject<JObject>(responseBody1);
                if (statusCode1.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption1["code"].ToString().Trim();
                    string s_msg = jPlantOption1["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "發票折讓錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    // Reached only when both requests returned OK with code "0".
                    return true;
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode1;
                    return false;
                }
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }

        //【下載折讓檔案】
        public bool fun_jsonallowance_file(string strUrl, string strUserInvoice, string strUserAppKey, string str_allowance_number, int int_download_style, ref string ref_str_filehttp, ref string errMessage)
        {
            // Same flow as fun_jsoninvoice_file, but keyed by allowance number against
            // /json/allowance_file, with no "type" key in the payload.
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/allowance_file");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var objDP5 = new
                {
                    allowance_number = str_allowance_number,
                    download_type = int_download_style
                };

                // A single JSON object, unlike the one-element array that fun_jsonallowance_status
                // sends for the same number.
                string data = JsonConvert.SerializeObject(objDP5);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "下載折讓檔案錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    //========================解析 "data":{"file_url":"下載發票檔案的網址"}
                    JObject jData = JsonConvert.DeserializeObject<JObject>(jPlantOption["data"].ToString().Trim());

                    // The download URL is handed back the same way as in fun_jsoninvoice_file. It
                    // is assigned only after code "0".
                    ref_str_filehttp = jData["file_url"].ToString().Trim();
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
            // Every failure path returns inside the try or the catch, so reaching this line means
            // the URL was set.
            return true;
        }

        /// <summary>
        /// Checks one allowance number against /json/allowance_status. The method returns true when
        /// the reply is OK with code "0", and nothing else from the reply is passed back.
        /// </summary>
        public bool fun_jsonallowance_status(string strUrl, string strUserInvoice, string strUserAppKey, string str_allowance_number, ref string errMessage)
        {
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/allowance_status");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var lstDetail = new List<object>();
                lstDetail.Add(new
                {
                    allowance_number = str_allowance_number
                });
                // Wrapped in a list, so the JSON text is an array holding one object, for example
                // [{"allowance_number":...}].
                string data = JsonConvert.SerializeObject(lstDetail);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "下載折讓檔案錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
            // Reached only when the OK branch found code "0".
            return true;
        }

        /*---D0501 作廢折讓---*/
        public bool fun_jsond0501(string strUrl, string strUserInvoice, string strUserAppKey, DataTable dtRS, ref string errMessage)
        {
            // Voids every allowance number listed in dtRS with one request to /json/d0501,
            // mirroring fun_jsonc0501. A single code covers the whole batch.
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/d0501");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var lstDetail = new List<object>();
                foreach (DataRow dr in dtRS.Rows)
                {
                    lstDetail.Add(new
                    {
                        CancelAllowanceNumber = dr["CancelAllowanceNumber"]
                    });
                }

                // Each row adds {"CancelAllowanceNumber":...} to a JSON array. An empty dtRS sends
                // "[]".
                string data = JsonConvert.SerializeObject(lstDetail);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "作廢折讓單錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    // Nothing beyond code and msg is read from a successful reply.
                    return true;
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }

        /// <summary>
        /// Sends one phone barcode string to /json/barcode. The outcome comes back only as the bool
        /// and errMessage; no field of the reply is passed to the caller.
        /// </summary>
        public bool fun_jsonbarcode(string strUrl, string strUserInvoice, string strUserAppKey, string str_phone_barCode, ref string errMessage)
        {
            try
            {
                ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls | SecurityProtocolType.Tls11 | SecurityProtocolType.Tls12);
                var client = new RestClient(strUrl + "/json/barcode");
                client.Timeout = -1;
                var request = new RestRequest(Method.POST);

                string invoice = strUserInvoice;
                string sAppKey = strUserAppKey;

                var objDP5 = new
                {
                    barcode = str_phone_barCode
                };

                // The barcode text goes into the JSON as is, without trimming. Surrounding spaces
                // are therefore part of both the posted data and the signature.
                string data = JsonConvert.SerializeObject(objDP5);

                DateTimeOffset now = DateTimeOffset.UtcNow;
                DateTimeOffset time1970 = new DateTimeOffset(1970, 01, 01, 00, 00, 00, TimeSpan.Zero);
                long timestamp = (long)(now - time1970).TotalSeconds;
                string time = timestamp.ToString();

                string strMD5 = data + time + sAppKey;

                string sign = "";
                //計算MD5字串
                MD5 md5 = MD5.Create();
                //將字串轉為Byte[]
                byte[] orgTextBytes = Encoding.UTF8.GetBytes(strMD5);
                //進行MD5加密
                byte[] cypherTextBytes = md5.ComputeHash(orgTextBytes);

                sign = ToHexString(cypherTextBytes).ToLower();

                request.AddParameter("invoice", invoice);
                request.AddParameter("data", data);
                request.AddParameter("time", time);
                request.AddParameter("sign", sign);
                IRestResponse response = client.Execute(request);
                string responseBody = response.Content;
                string statusCode = response.StatusCode.ToString().Trim().ToUpper();
                // A non-JSON reply throws here before the status is checked, as in the other
                // methods.
                JObject jPlantOption = JsonConvert.DeserializeObject<JObject>(responseBody);
                if (statusCode.ToUpper() == "OK".ToUpper())
                {
                    string s_code = jPlantOption["code"].ToString().Trim();
                    string s_msg = jPlantOption["msg"].ToString().Trim();
                    if (s_code.Trim() != "0")
                    {
                        errMessage = "手機條碼錯誤:" + s_msg + "，錯誤碼:" + s_code;
                        return false;
                    }

                    // True only for HTTP OK with code "0". A non-zero code puts the service's msg
                    // and code into errMessage.
                    return true;
                }
                else
                {
                    errMessage = "網路連線問題,無法連線至【光貿電子發票加值中心】,錯誤碼:" + statusCode;
                    return false;
                }
            }
            catch (Exception e)
            {
                errMessage = e.Message;
                return false;
            }
        }
    }

}
