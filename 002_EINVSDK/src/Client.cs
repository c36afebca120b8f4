/*
 * Wraps an e-invoice web API over HTTP using RestSharp. Each public method builds a request for a
 * resource path under the base URL read from application settings. It attaches HTTP Basic
 * credentials taken from the constructor and deserializes the JSON reply with Newtonsoft.Json into
 * a model. Invoice, allowance and profile calls go through the shared private Get, Post and Delete
 * helpers. The utility, award-list, invoice-list and reupload calls build their requests inline in
 * the same pattern. All calls share one RestClient per instance, whose Authenticator is reassigned
 * before every request, and most of them throw a plain Exception with RestSharp's ErrorMessage
 * when the status differs from the one they expect.
 */
using System;
using System.Collections.Generic;
using System.Linq.Expressions;
using System.Net;
using System.Reflection;

using EINV.SDK.Models;

using RestSharp;
using RestSharp.Authenticators;

using ZXing;
using ZXing.QrCode;
using ZXing.QrCode.Internal;

using Newtonsoft.Json;

namespace EINV.SDK
{
    /// <summary>
    /// Holds one RestClient and one user name and password per instance, and every request method
    /// reuses them; an instance is usable as soon as the constructor has run.
    /// </summary>
    public class Client
    {

        #region 折讓 Express

        /// <summary>
        /// 查詢折讓 Express
        /// </summary>
        /// <param name="AllowanceNumber">折讓單號</param>
        /// <returns>折讓 Express</returns>
        public D0401Allowance GetAllowance(string AllowanceNumber)
        {
            // The allowance number is appended to the path as is, so "X1" yields GET
            // "/API/B2C/Allowance/X1"; Get throws unless the reply is 200.
            return Get<D0401Allowance>(
                resource: "/API/B2C/Allowance/" + AllowanceNumber
            );
        }
        /// <summary>
        /// 開立折讓 Express
        /// </summary>
        /// <param name="InvoiceNumber">發票號碼</param>
        /// <param name="AllowanceType">折讓類型 1 : 開立折讓 ( 賣方開立 ) 、 2 : 折讓證明單 ( 買方開立 )</param>
        /// <param name="ProductItem">折讓明細</param>
        /// <param name="BuyerId">買受人統編</param>
        /// <param name="BuyerName">買受人名稱</param>
        /// <param name="SellerId">銷售人統編</param>
        /// <param name="SellerName">銷售人名稱</param>
        /// <returns>折讓 Express</returns>
        public D0401Allowance CreateAllowance(string InvoiceNumber, ICollection<D0401ProductItem> ProductItem, string SellerId, string SellerName, int AllowanceType = 2, string BuyerId = "0000000000", string BuyerName = "0000000000")
        {
            // The top-level SellerId is the API account user name, while the SellerId argument
            // goes only into Seller.Identifier. BuyerId is written both at the top level and into
            // Buyer.Identifier. Unless overridden, AllowanceType is 2 and the buyer id and name
            // are both a ten-zero string.
            D0401Allowance allowance = new D0401Allowance()
            {
                AllowanceType = AllowanceType,
                SellerId = this._userName,
                BuyerId = BuyerId,
                Seller = new SellerBase()
                {
                    Identifier = SellerId,
                    Name = SellerName
                },
                Buyer = new BuyerBase()
                {
                    Identifier = BuyerId,
                    Name = BuyerName
                },
                D0401ProductItem = ProductItem
            };
            // The allowance is posted under the invoice number rather than an allowance number;
            // Post serializes it with null properties left out.
            return Post<D0401Allowance>(
                resource: "/API/B2C/Allowance/" + InvoiceNumber,
                data: allowance
            );
        }

        /// <summary>
        /// 取消折讓單
        /// </summary>
        /// <param name="AllowanceNumber">折讓單號碼</param>
        /// <param name="returnTaxDocumentNumber">退回稅額文件號碼</param>
        /// <param name="remark">備註</param>
        /// <returns>取消折讓結果</returns>
        public D0501CancelAllowance CancelAllowance(string AllowanceNumber, string cancelReason, string returnTaxDocumentNumber = null, string remark = null)
        {
            // Delete turns each non-null property of this anonymous object into a request
            // parameter, so a null remark is not sent at all.
            return Delete<D0501CancelAllowance>(
              resource: "/API/B2C/CancelAllowance/" + AllowanceNumber,
              data: new
              {
                  cancelReason = cancelReason,
                  remark = remark
              }
          );
        }

        #endregion

        #region Utility 工具
        /// <summary>
        /// 捐贈碼查詢 全球資訊網捐贈碼統一查詢 API
        /// </summary>
        /// <param name="q">搜尋字串:統一碼、零件編號、名稱</param>
        /// <returns></returns>
        public Models.APIData.捐贈碼查詢Response 捐贈碼查詢(string q)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/QryLoveCode");
            // support GET query, not support POST multipart/form-data reuest. It's weird
            request.AddQueryParameter("q", q);
            // The request is sent as GET with q as the only query parameter, so an empty q is
            // still sent as an empty value.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<Models.APIData.捐贈碼查詢Response>(response.Content);

            // The body is parsed before the status is checked, so a body that cannot be read as
            // the response model makes JsonConvert throw first; any status other than 200 then
            // throws with RestSharp's error text.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }
        /// <summary>
        /// 手機條碼驗證-全球資訊網手機條碼驗證統一 API
        /// </summary>
        /// <param name="barCode">手機條碼</param>
        /// <returns></returns>
        public Models.APIBusinessData.手機條碼驗證Response 手機條碼驗證(string barCode, string TxID = null)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/BarcodeCheck");
            // support GET query, not support POST multipart/form-data reuest. It's weird
            request.AddQueryParameter("barCode", barCode);
            // TxID defaults to null and is added to the query even then.
            request.AddQueryParameter("TxID", TxID);

            // The request is sent as GET, with barCode and TxID in the query string.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<Models.APIBusinessData.手機條碼驗證Response>(response.Content);

            // Only 200 counts as success; the parsed model is discarded when any other status
            // comes back.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }
            return m;
        }
        /// <summary>
        /// 捐贈碼檢查-全球資訊網捐贈碼統一認證 API
        /// </summary>
        /// <param name="pCode">愛心碼</param>
        /// <returns></returns>
        public Models.APIBusinessData.捐贈碼驗證Response 捐贈碼驗證(string pCode, string TxID = null)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/LoveCodeCheck");
            // support GET query, not support POST multipart/form-data reuest. It's weird
            request.AddQueryParameter("pCode", pCode);
            // As in the barcode check, TxID is optional and is added to the query whether or not
            // it is null.
            request.AddQueryParameter("TxID", TxID);

            // The request is sent as GET to the LoveCodeCheck path, with pCode and TxID in the
            // query string.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<Models.APIBusinessData.捐贈碼驗證Response>(response.Content);

            // Only 200 counts as success; any other status throws after the body has already been
            // parsed.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }
        #endregion


        #region Private
        /// <summary>
        /// Created once in the constructor and shared by every call; each method replaces its
        /// Authenticator before sending, so calls always run with this instance's credentials.
        /// </summary>
        private RestClient client { get; set; }
        private string _userName { get; set; }
        private string _password { get; set; }
        /// <summary>
        /// 測試機 API s0401 加密雜湊值
        /// </summary>
        private string hash = "YOUR_ENCRYPTION_HASH";
        #endregion

        /// <summary>
        /// 建構函式
        /// </summary>
        /// <param name="userName">API帳號</param>
        /// <param name="password">API密碼</param>
        public Client(string userName, string password)
        {
            // The user name doubles as the top-level SellerId that CreateAllowance sends.
            this._userName = userName;
            this._password = password;
            // The base URL comes from application settings, so every resource path in this class
            // is relative to it.
            this.client = new RestClient(Properties.Settings.Default.APIURL);
        }


        /// <summary>
        /// 查詢個人資料
        /// </summary>
        public User Profile()
        {
            // Fetches the account profile with GET and no query parameters.
            return Get<User>(resource:"/API/User/Profile");
        }

        /// <summary>
        /// Sends data as a JSON request body with POST, then parses the reply as T; both T and data
        /// must derive from Base.
        /// </summary>
        private T Post<T>(string resource, Base data = null, NullValueHandling handling = NullValueHandling.Ignore) where T : Base
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest(resource, Method.POST);


            // With no data the POST goes out with an empty body.
            if (data != null)
            {
                // Null properties are dropped from the JSON; for example, an invoice whose
                // CarrierId1 is null has no CarrierId1 key at all.
                string json = JsonConvert.SerializeObject(
                    data,
                    new JsonSerializerSettings() { NullValueHandling = NullValueHandling.Ignore }
                );

                // The JSON string becomes the raw request body, sent with content type
                // application/json.
                request.AddParameter(new Parameter("application/json", json, ParameterType.RequestBody)
                {
                    Name = "application/json",
                    Value = json,
                    Type = ParameterType.RequestBody,
                    ContentType = "application/json"
                });
            }

            // Execute sends the request with the method set on the request, which is POST here.
            IRestResponse response = client.Execute(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<T>(response.Content);

            // Only 200 is accepted, so a create call that answers 201 would throw even though the
            // model was parsed.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }
        /// <summary>
        /// Turns each public property of data into a query pair by reflection and sends a GET; for
        /// example, new { id = 7 } adds id=7.
        /// </summary>
        private T Get<T>(string resource, object data = null, NullValueHandling handling = NullValueHandling.Ignore) where T : Base
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest(resource);
            // support GET query, not support POST multipart/form-data reuest. It's weird
            if (data != null)
            {
                // GetProperties reads the runtime type, so anonymous objects work here as well as
                // model classes.
                foreach (PropertyInfo prop in data.GetType().GetProperties())
                {
                    // A null property value passes a null string to AddQueryParameter instead of
                    // being skipped.
                    request.AddQueryParameter(prop.Name, prop.GetValue(data, null)?.ToString());
                }
            }
            // The request is sent as GET, with any query pairs added above.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<T>(response.Content);

            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }
        /// <summary>
        /// Same reflection pattern as Get, but the request uses DELETE and null properties are
        /// skipped.
        /// </summary>
        private T Delete<T>(string resource, object data = null, NullValueHandling handling = NullValueHandling.Ignore) where T : Base
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest(resource, method: Method.DELETE);
            if (data != null)
            {
                foreach (PropertyInfo prop in data.GetType().GetProperties())
                {
                    // Properties whose value is null are not added, so optional fields left null
                    // are absent from the request.
                    if (prop.GetValue(data, null) != null)
                        request.AddParameter(prop.Name, prop.GetValue(data, null).ToString());
                }
            }
            // The request is sent as DELETE, with each non-null property added as a parameter by
            // name.
            IRestResponse response = client.Delete(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<T>(response.Content);

            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }

        /// <summary>
        /// 大平台中獎清單查詢
        /// </summary>
        /// <param name="startDate">查詢起日</param>
        /// <param name="endDate">查詢迄日</param>
        public List<AwardData> QueryAwardList(DateTime startDate, DateTime endDate)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/QueryAwardList");
            // support GET query, not support POST multipart/form-data reuest. It's weird
            request.AddQueryParameter("startDate", startDate.ToString("yyyy/MM/dd"));
            // In a custom format string "/" stands for the current culture's date separator, so
            // day 5 of month 3 becomes ".../03/05" only where that separator is "/".
            request.AddQueryParameter("endDate", endDate.ToString("yyyy/MM/dd"));
            // The request is sent as GET, with startDate and endDate in the query string.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<List<AwardData>>(response.Content);

            // Only 200 counts as success; the parsed list is discarded when any other status comes
            // back.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }

        /// <summary>
        /// 上傳營業人中獎發票清單
        /// </summary>
        /// <param name="file">Excel 檔案</param>
        /// <param name="fileName">檔名</param>
        /// <returns>中獎清單</returns>
        public List<AwardData> UploadAwardList(byte[] file, string fileName)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/UploadAwardList", Method.POST);
            // The bytes are sent as a multipart file field named "postFile", with fileName as the
            // file's name.
            request.AddFile("postFile", file, fileName);
            // Execute sends the multipart request as POST.
            IRestResponse response = client.Execute(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<List<AwardData>>(response.Content);

            // This call alone expects 201 Created; a 200 reply throws.
            if (response.StatusCode != HttpStatusCode.Created)
            {
                throw new Exception(response.ErrorMessage);
            }
            return m;
        }

        #region 發票 Express
        /// <summary>
        /// 查詢發票 Exporess
        /// </summary>
        /// <param name="InvoiceNumber">發票號碼</param>
        /// <returns>發票 Express</returns>
        public C0401Invoice GetInvoice(string InvoiceNumber)
        {
            // The invoice number is appended to the path, and Get throws unless the reply is 200.
            return Get<C0401Invoice>(
                resource: "/API/B2C/Invoice/" + InvoiceNumber
            );
        }
        /// <summary>
        /// 查詢發票清單 Express
        /// </summary>
        /// <param name="startDate">查詢起日</param>
        /// <param name="endDate">查詢迄日</param>
        /// <returns>發票 Express</returns>
        public List<C0401Invoice> QueryInvoices(DateTime startDate, DateTime endDate)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/Invoices");
            // support GET query, not support POST multipart/form-data reuest. It's weird
            request.AddQueryParameter("startDate", startDate.ToString("yyyy/MM/dd"));
            // Both dates use the same culture-dependent "yyyy/MM/dd" format as QueryAwardList.
            request.AddQueryParameter("endDate", endDate.ToString("yyyy/MM/dd"));
            // The request is sent as GET to the Invoices path, with startDate and endDate in the
            // query string.
            IRestResponse response = client.Get(request);

            // 處理或查看回傳的結果
            var m = JsonConvert.DeserializeObject<List<C0401Invoice>>(response.Content);

            // Only 200 counts as success; the parsed invoice list is discarded when any other
            // status comes back.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            return m;
        }
        /// <summary>
        /// 開立發票 Express
        /// </summary>
        /// <param name="PrintMark">是否列印「Y」-「是」 「N」-「否」 B2C必須為Y</param>
        /// <param name="TotalAmount">發票總金額</param>
        /// <param name="TaxType">課稅別 1-應稅 2-零稅率 3-免稅 4-應稅(特種稅率) 9-混合稅別</param>
        /// <param name="Buyer">客戶基本資料</param>
        /// <param name="CarrierId1">載具1</param>
        /// <param name="CarrierId2">載具2，捐贈：愛心碼；電子發票證明聯：統一編號</param>
        /// <param name="CarrierType">「EJ0100」-財政部電子發票平台發票歸戶 「3J0002」-手機條碼 「CQ0001」-自然人憑證條碼 「none」-捐贈 「physical」-實體發票</param>
        /// <param name="InvoiceType">發票單設定</param>
        /// <param name="ProductItem">發票明細</param>
        /// <param name="TaxRate">稅率=> 應稅 0.05 零稅、免稅、特種稅率 0</param>
        /// <returns></returns>
        public C0401Invoice CreateInvoice(bool PrintMark,long TotalAmount,BuyerBase Buyer, ICollection<C0401ProductItem> ProductItem,int TaxType = 1, string CarrierId1 = null, string CarrierId2 = null, string CarrierType = null, string InvoiceType = "07", decimal TaxRate = 0.05m)
        {
            // PrintMark true becomes "Y" and false becomes "N"; with the defaults the invoice has
            // TaxType 1, InvoiceType "07" and TaxRate 0.05.
            C0401Invoice invoice = new C0401Invoice()
            {
                TaxType = TaxType,
                InvoiceType = InvoiceType, // 07 一般稅額計算之電子發票
                Buyer = Buyer,
                PrintMark = PrintMark == true ? "Y" : "N",
                TotalAmount = TotalAmount,
                CarrierId1 = CarrierId1,
                CarrierId2 = CarrierId2,
                CarrierType = CarrierType,
                C0401ProductItem = ProductItem,
                TaxRate = TaxRate
            };
            // Carrier fields left null are omitted from the JSON body by Post.
            return Post<C0401Invoice>(
               resource: "/API/B2C/Invoice",
               data: invoice
           );
        }
        /// <summary>
        /// 重新上傳發票
        /// </summary>
        /// <param name="InvoiceNumber">發票號碼</param>
        public void ReuploadInvoice(string InvoiceNumber)
        {
            // 用戶認證 Basic Authenticator
            client.Authenticator = new HttpBasicAuthenticator(this._userName, this._password);
            // 建立一個請求指向
            RestRequest request = new RestRequest("/API/B2C/Reupload" + InvoiceNumber, Method.POST);
            // The response is neither parsed nor status-checked, so this method never throws on an
            // error status.
            IRestResponse response = client.Execute(request);
        }

        /// <summary>
        /// 註銷發票 Express
        /// </summary>
        /// <param name="InvoiceNumber">發票號碼</param>
        /// <param name="cancelReason">取消原因</param>
        /// <param name="returnTaxDocumentNumber">退回稅額文件號碼</param>
        /// <param name="remark">備註</param>
        /// <returns>註銷發票結果</returns>
        public C0501CancelInvoice CancelInvoice(string InvoiceNumber, string cancelReason, string returnTaxDocumentNumber=null, string remark=null)
        {
            // Sends cancelReason, plus returnTaxDocumentNumber and remark when they are not null,
            // as parameters of a DELETE request.
            return Delete<C0501CancelInvoice>(
                resource: "/API/B2C/CancelInvoice/" + InvoiceNumber,
                data:new
                {
                    cancelReason = cancelReason,
                    returnTaxDocumentNumber = returnTaxDocumentNumber,
                    remark = remark
                }
            );
        }
        #endregion
    }
}
