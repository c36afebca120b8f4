/*
 * Client turns typed .NET arguments into JSON POST calls against one configured service and turns
 * the replies into model objects. The constructor keeps the four credentials in one LoginInfo and
 * builds a RestClient on the configured base URL. Each public method fills a model-specific
 * Request: dates become "yyyy/MM/dd" text, times become separate two-digit hour and minute fields,
 * enums become their integer text, and the shared loginInfo is attached. The accounting methods
 * send this through PostList to versioned "api/v2/accounting/..." paths and get a list back. Every
 * other method sends it through Post to "OrderServlet.do" and gets a single response, so on the
 * wire those calls differ only in the shape of the JSON body. Post throws on a non-200 status or a
 * non-null basicCheckMsgList, while PostList throws only on a non-200 status.
 */
using JalroTor.Extensions;
using JalroTor.Models;
using Newtonsoft.Json;
using RestSharp;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Net;

namespace JalroTor
{
    /// <summary>
    /// One instance is bound to one set of credentials for its whole life, because loginInfo is
    /// assigned only in the constructor; to send requests as another account, create another
    /// Client.
    /// </summary>
    public class Client
    {
        /// <summary>
        /// 取得登入資訊
        /// </summary>
        JalroTor.Models.Request.LoginInfo loginInfo { get; set; }
        /// <summary>
        /// 取得API基礎路徑
        /// </summary>
        RestClient RestClient { get; set; }
        /// <summary>
        /// sdk的進入點
        /// </summary>
        /// <param name="entpID"></param>
        /// <param name="entpCode"></param>
        /// <param name="entpPwd"></param>
        /// <param name="otpBackNo"></param>
        public Client(string entpID, string entpCode, string entpPwd, string otpBackNo)
        {
            // The credentials are stored once in a single LoginInfo, and every request built below
            // points at this same object rather than at a fresh copy, so all calls from this
            // instance send identical login data.
            this.loginInfo = new JalroTor.Models.Request.LoginInfo
            {
                entpID = entpID,
                entpCode = entpCode,
                entpPwd = entpPwd,
                otpBackNo = otpBackNo
            };
            // The base address comes from the application settings value APIURL. The relative
            // paths given to each RestRequest ("OrderServlet.do" or "api/v2/accounting/...") are
            // resolved against it, so changing that setting redirects every call this class makes.
            this.RestClient = new RestClient(JalroTor.Properties.Settings.Default.APIURL);
        }

        #region 一般通用
        /// <summary>
        /// 同步呼叫API的POST方法 並傳回序列化的物件
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="Path"></param>
        /// <param name="data"></param>
        /// <param name="handling"></param>
        /// <returns></returns>
        private T Post<T>(string Path, Request data, NullValueHandling handling = NullValueHandling.Ignore) where T : Response
        {
            // This sets the process-wide ServicePointManager.SecurityProtocol to TLS 1.2 alone on
            // every call. The assignment replaces whatever protocol set was active, and it affects
            // every connection in the application domain, not only this client.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;

            // The path is relative, and RestClient combines it with the base URL when the request
            // is executed.
            var request = new RestRequest(Path);
            // The body is serialized here by Json.NET rather than by RestSharp, using the given
            // NullValueHandling. With the default Ignore, null properties are left out of the JSON
            // entirely, while empty strings are still sent as "". A goodsCode of null therefore
            // disappears from the body, but a receiver of "" is sent as an empty field.
            string postText = JsonConvert.SerializeObject(data, new JsonSerializerSettings
            {
                NullValueHandling = handling
            });
            string.Format("{0}{1}|{2}", RestClient.BaseUrl, Path, postText);
            // The prepared JSON text is attached as the raw request body with content type
            // application/json, so the data object goes out exactly as serialized above and
            // RestSharp does not re-serialize it.
            request.AddParameter(new Parameter("application/json", postText, "application/json", ParameterType.RequestBody));
            request.RequestFormat = DataFormat.Json;
            request.Method = Method.POST;
            // This hook only changes how RestSharp's own deserializer sees the reply. The result
            // below is parsed by JsonConvert straight from response.Content.
            request.OnBeforeDeserialization = resp => { resp.ContentType = "application/json"; };

            // This is a blocking call. RestSharp's Execute reports transport problems through the
            // response's status and ErrorMessage instead of throwing, and that is why the status
            // is checked after this line.
            var response = RestClient.Execute(request);
            // The reply is parsed into T before the status is checked, with the StrictIntConverter
            // from the extensions namespace registered for this one deserialization.
            var result = JsonConvert.DeserializeObject<T>(response.Content, new JsonSerializerSettings
            {
                Converters = { new StrictIntConverter() }
            });
            // The password sent in the request is copied onto the returned object, so callers get
            // a response whose entpPwd matches the credentials that produced it.
            result.entpPwd = data.loginInfo.entpPwd;
            // Any status other than exactly 200 OK counts as failure. That includes other 2xx
            // codes, and it becomes a plain Exception carrying RestSharp's ErrorMessage.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }

            // A non-null basicCheckMsgList is treated as an error even when the HTTP status was
            // OK. The message joins the first two entries with no separator, so a list such as
            // ["A", "B"] becomes "AB".
            if (result.basicCheckMsgList != null)
            {
                throw new Exception(result.basicCheckMsgList[0] + result.basicCheckMsgList[1]);
            }
            // The result is returned only after both checks pass, so any Response a caller
            // receives has a null basicCheckMsgList.
            return result;
        }
        /// <summary>
        /// 同步呼叫API的POST方法 並傳回序列化的物件陣列
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="Path"></param>
        /// <param name="data"></param>
        /// <param name="handling"></param>
        /// <returns></returns>
        private List<T> PostList<T>(string Path, Request data, NullValueHandling handling = NullValueHandling.Ignore) where T : Response
        {
            // As in Post, this forces the process-wide protocol set to TLS 1.2 alone before each
            // list request.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;

            var request = new RestRequest(Path);
            // Null request properties are omitted under the default Ignore handling, which the
            // accounting methods rely on for optional strings such as goodsCode and orderNo.
            string postText = JsonConvert.SerializeObject(data, new JsonSerializerSettings
            {
                NullValueHandling = handling
            });
            string.Format("{0}{1}|{2}", RestClient.BaseUrl, Path, postText);
            // The JSON text is sent as the raw body, exactly as in Post.
            request.AddParameter(new Parameter("application/json", postText, "application/json", ParameterType.RequestBody));
            request.RequestFormat = DataFormat.Json;
            request.Method = Method.POST;
            request.OnBeforeDeserialization = resp =>
            {
                resp.ContentType = "application/json";
            };

            var response = RestClient.Execute(request);
            // The body must be a JSON array, and each element is parsed as T with the
            // StrictIntConverter registered.
            List<T> result = JsonConvert.DeserializeObject<List<T>>(response.Content, new JsonSerializerSettings
            {
                Converters = { new StrictIntConverter() }
            });
            // Only the HTTP status is checked here. Unlike Post, this path neither copies entpPwd
            // onto the items nor inspects basicCheckMsgList, so any per-item error fields reach
            // the caller untouched.
            if (response.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(response.ErrorMessage);
            }
            return result;
        }
        #endregion

        #region 原廠會計
        #region 原廠出貨明細查詢 
        /// <summary>
        /// 原廠出貨明細查詢
        /// </summary>
        /// <param name="fromDate">日期啟始日期</param>
        /// <param name="toDate">日期結束日期</param>
        /// <param name="delyGbType">日期條件</param>
        /// <param name="goodsCode">商品代碼</param>
        /// <param name="delyGb">取貨類別</param>
        /// <param name="orderNo">訂單編號</param>
        /// <param name="orderG">出貨明細編號</param>
        /// <param name="orderD">交貨便編號</param>
        /// <param name="orderW">交貨單編號</param>
        /// <param name="giftYn">贈品/備品傳送(基隆)</param>
        /// <param name="sendRecoverType">訂單類型</param>
        /// <returns></returns>
        public List<JalroTor.Models.Accounting.Order.Response> AccountingOrder(DateTime fromDate, DateTime toDate, JalroTor.Models.Accounting.Order.Request.EnumDelyGbType delyGbType, string goodsCode = null, JalroTor.Models.Accounting.Order.Request.EnumDelyGb? delyGb = null, string orderNo = null, string orderG = null, string orderD = null, string orderW = null, JalroTor.Models.Accounting.Order.Request.EnumGiftYn? giftYn = null, JalroTor.Models.Accounting.Order.Request.EnumSendRecoverType? sendRecoverType = JalroTor.Models.Accounting.Order.Request.EnumSendRecoverType.一般訂單)
        {
            // The two dates are sent as "yyyy/MM/dd" text with no time part. Note that "/" in a
            // .NET custom format is the current culture's date separator, so the output follows
            // the thread culture. The required delyGbType becomes its integer text, for example an
            // enum value of 2 becomes "2". If delyGb is left null, an empty string is sent. If
            // giftYn is null, the literal "all" is sent instead. sendRecoverType defaults to the
            // enum member 一般訂單, and only an explicit null yields "". The optional string filters
            // stay null and are therefore dropped from the JSON.
            var request = new JalroTor.Models.Accounting.Order.Request
            {
                loginInfo = this.loginInfo,
                fromDate = fromDate.ToString("yyyy/MM/dd"),
                toDate = toDate.ToString("yyyy/MM/dd"),
                delyGbType = ((int)delyGbType).ToString(),
                goodsCode = goodsCode,
                delyGb = ((int?)delyGb)?.ToString() ?? "",
                orderNo = orderNo,
                orderG = orderG,
                orderD = orderD,
                orderW = orderW,
                giftYn = ((int?)giftYn)?.ToString() ?? "all",
                sendRecoverType = ((int?)sendRecoverType)?.ToString() ?? "",
            };

            // The whole reply is returned as a list, and no server-side message list is checked on
            // this path.
            return PostList<JalroTor.Models.Accounting.Order.Response>("api/v2/accounting/order/C1105.scm", request);
        }
        #endregion

        #region 原廠退貨明細查詢
        /// <summary>
        /// 原廠退貨明細查詢
        /// </summary>
        /// <param name="fromDate">日期啟始日期</param>
        /// <param name="toDate">日期結束日期</param>
        /// <param name="delyGbType">日期條件</param>
        /// <param name="goodsCode">商品代碼</param>
        /// <param name="delyGb">取貨類別</param>
        /// <param name="orderNo">訂單編號</param>
        /// <param name="orderG">出貨明細編號</param>
        /// <param name="orderD">交貨便編號</param>
        /// <param name="orderW">交貨單編號</param>
        /// <param name="giftYn">贈品/備品傳送(基隆)</param>
        /// <param name="sendRecoverType">訂單類型</param>
        /// <returns></returns>
        public List<JalroTor.Models.Accounting.Return.Response> AccountingReturn(DateTime fromDate, DateTime toDate, JalroTor.Models.Accounting.Return.Request.EnumDelyGbType delyGbType, string goodsCode = null, JalroTor.Models.Accounting.Return.Request.EnumDelyGb? delyGb = null, string orderNo = null, string orderG = null, string orderD = null, string orderW = null, JalroTor.Models.Accounting.Return.Request.EnumGiftYn? giftYn = null, JalroTor.Models.Accounting.Return.Request.EnumSendRecoverType? sendRecoverType = JalroTor.Models.Accounting.Return.Request.EnumSendRecoverType.一般訂單)
        {
            // This mapping matches AccountingOrder field for field, including the "all" fallback
            // for giftYn and the default sendRecoverType. Only the model types and the endpoint
            // differ.
            var request = new JalroTor.Models.Accounting.Return.Request
            {
                loginInfo = this.loginInfo,
                fromDate = fromDate.ToString("yyyy/MM/dd"),
                toDate = toDate.ToString("yyyy/MM/dd"),
                delyGbType = ((int)delyGbType).ToString(),
                goodsCode = goodsCode,
                delyGb = ((int?)delyGb)?.ToString() ?? "",
                orderNo = orderNo,
                orderG = orderG,
                orderD = orderD,
                orderW = orderW,
                giftYn = ((int?)giftYn)?.ToString() ?? "all",
                sendRecoverType = ((int?)sendRecoverType)?.ToString() ?? "",
            };

            // This is the return-side accounting endpoint. Like the order query, it fails only on
            // a non-200 status.
            return PostList<JalroTor.Models.Accounting.Return.Response>("api/v2/accounting/return/C1105.scm", request);
        }
        #endregion

        #region 原廠寄庫出貨明細查詢
        /// <summary>
        /// 原廠寄庫出貨明細查詢
        /// </summary>
        /// <param name="purchaseMon">日期啟始日期</param>
        /// <param name="delyGbType">日期條件</param>
        /// <param name="goodsCode">商品代碼</param>
        /// <param name="delyGb">取貨類別</param>
        /// <param name="orderNo">訂單編號</param>
        /// <param name="orderG">出貨明細編號</param>
        /// <param name="orderD">交貨便編號</param>
        /// <param name="orderW">交貨單編號</param>
        /// <returns></returns>
        public List<JalroTor.Models.Accounting.Retention.Response> AccountingRetention(DateTime purchaseMon, JalroTor.Models.Accounting.Retention.Request.EnumDelyGbType delyGbType, string goodsCode = null, JalroTor.Models.Accounting.Retention.Request.EnumDelyGb? delyGb = null, string orderNo = null, string orderG = null, string orderD = null, string orderW = null)
        {
            // The period here is a single month: purchaseMon is formatted as "yyyy/MM", so the day
            // and time of the given DateTime are discarded. This query has no giftYn or
            // sendRecoverType fields. A null delyGb is sent as "".
            var request = new JalroTor.Models.Accounting.Retention.Request
            {
                loginInfo = this.loginInfo,
                purchaseMon = purchaseMon.ToString("yyyy/MM"),
                delyGbType = ((int)delyGbType).ToString(),
                goodsCode = goodsCode,
                delyGb = ((int?)delyGb)?.ToString() ?? "",
                orderNo = orderNo,
                orderG = orderG,
                orderD = orderD,
                orderW = orderW
            };

            // This goes through PostList, so the server must answer with a JSON array.
            return PostList<JalroTor.Models.Accounting.Retention.Response>("api/v2/accounting/retention/C1105.scm", request);
        }
        #endregion
        #endregion 

        #region 原廠未出貨查詢
        #region 原廠取貨
        #region 免出貨明細查詢
        /// <summary>
        /// 免出貨明細查詢
        /// </summary>
        /// <param name="company_fr_dd">起始日期</param>
        /// <param name="company_to_dd">結束日期</param>
        /// <param name="company_receiver">收貨人</param>
        /// <param name="company_goodsCode">商品代碼</param>
        /// <param name="company_orderNo">訂單號碼</param>
        /// <param name="company_entpGoodsNo">品號</param>
        /// <param name="company_orderGb">訂單類型</param>
        /// <param name="company_recycleLargeMachineType">傳送型態</param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendCompanyQuery.Response UnsendCompanyQuery(DateTime company_fr_dd, DateTime company_to_dd, string company_receiver = "", string company_goodsCode = "", string company_orderNo = "", string company_entpGoodsNo = "", JalroTor.Models.Order.UnsendCompanyQuery.EnumCompanyOrderGb? company_orderGb = null, JalroTor.Models.Order.UnsendCompanyQuery.EnumCompanyRecycleLargeMachineType? company_recycleLargeMachineType = null)
        {
            // Each boundary DateTime is split into three strings: the date, the 24-hour hour and
            // the minute, each padded to two digits. For example, a time of 09:05 on the start
            // value gives company_fr_hh "09" and company_fr_mm "05", so seconds are dropped. The
            // optional filters default to "" rather than null, so they are sent as empty fields
            // unless a caller passes null explicitly. A null enum becomes "".
            var data = new JalroTor.Models.Order.UnsendCompanyQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.UnsendCompanyQuery.Request.SendInfo
                {
                    company_fr_dd = company_fr_dd.ToString("yyyy/MM/dd"),
                    company_fr_hh = company_fr_dd.ToString("HH"),
                    company_fr_mm = company_fr_dd.ToString("mm"),
                    company_to_dd = company_to_dd.ToString("yyyy/MM/dd"),
                    company_to_hh = company_to_dd.ToString("HH"),
                    company_to_mm = company_to_dd.ToString("mm"),
                    company_receiver = company_receiver,
                    company_goodsCode = company_goodsCode,
                    company_orderNo = company_orderNo,
                    company_entpGoodsNo = company_entpGoodsNo,
                    company_orderGb = ((int?)company_orderGb)?.ToString() ?? "",
                    company_recycleLargeMachineType = ((int?)company_recycleLargeMachineType)?.ToString() ?? ""
                }
            };

            // This is a single-object reply. A non-200 status or a non-null basicCheckMsgList
            // surfaces as an Exception from Post.
            return Post<JalroTor.Models.Order.UnsendCompanyQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 免核確認
        
        /// <summary>
        /// The caller's list is passed through unchanged. The client only adds loginInfo around it,
        /// and a null list is left out of the JSON under the default null handling.
        /// </summary>
        public JalroTor.Models.Order.UnsendCompanyConfirm.Response UnsendCompanyConfirm(List<JalroTor.Models.Order.UnsendCompanyConfirm.Request.SendInfo> sendInfoList)
        {
            var data = new JalroTor.Models.Order.UnsendCompanyConfirm.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendCompanyConfirm.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion

        #region 門店取貨
        #region 出貨明細查詢
        /// <summary>
        /// 出貨明細查詢
        /// </summary>
        /// <param name="stores_fr_dd">起始日期</param>
        /// <param name="stores_to_dd">結束日期</param>
        /// <param name="stores_receiver">收貨人</param>
        /// <param name="stores_goodsCode">商品代碼</param>
        /// <param name="stores_orderNo">訂單號碼</param>
        /// <param name="stores_entpGoodsNo">品號</param>
        /// <param name="stores_special">大型機型</param>
        /// <param name="dely_gb">出貨類別</param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendStoresQuery.Response UnsendStoresQuery(DateTime stores_fr_dd, DateTime stores_to_dd, string stores_receiver = "", string stores_goodsCode = "", string stores_orderNo = "", string stores_entpGoodsNo = "",bool stores_special = true, JalroTor.Models.Order.UnsendStoresQuery.EnumDelyGb dely_gb = JalroTor.Models.Order.UnsendStoresQuery.EnumDelyGb.大智通711)
        {
            // stores_special is converted from bool to "Y" or "N". dely_gb is a non-nullable enum
            // with a default member, so some integer value is always sent. The date fields are
            // split exactly as in UnsendCompanyQuery.
            var data = new JalroTor.Models.Order.UnsendStoresQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.UnsendStoresQuery.Request.SendInfo
                {
                    stores_fr_dd = stores_fr_dd.ToString("yyyy/MM/dd"),
                    stores_fr_hh = stores_fr_dd.ToString("HH"),
                    stores_fr_mm = stores_fr_dd.ToString("mm"),
                    stores_to_dd = stores_to_dd.ToString("yyyy/MM/dd"),
                    stores_to_hh = stores_to_dd.ToString("HH"),
                    stores_to_mm = stores_to_dd.ToString("mm"),
                    stores_receiver = stores_receiver,
                    stores_goodsCode = stores_goodsCode,
                    stores_orderNo = stores_orderNo,
                    stores_entpGoodsNo = stores_entpGoodsNo,
                    stores_special = stores_special ? "Y" : "N",
                    dely_gb = ((int)dely_gb).ToString(),
                }
            };

            // Because this goes through Post, server-side check messages are raised as exceptions
            // instead of being returned.
            return Post<JalroTor.Models.Order.UnsendStoresQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 商品核對
        /// <summary>
        /// 商品核對
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendStoresCheckGoods.Response UnsendStoresCheckGoods(List<JalroTor.Models.Order.UnsendStoresCheckGoods.Request.SendInfo> sendInfoList)
        {
            // The entries in sendInfoList are supplied by the caller, and nothing in this method
            // validates or reorders them.
            var data = new JalroTor.Models.Order.UnsendStoresCheckGoods.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendStoresCheckGoods.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 合併箱號
        /// <summary>
        /// 合併箱號
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendStoresCombineBox.Response UnsendStoresCombineBox(List<JalroTor.Models.Order.UnsendStoresCombineBox.Request.SendInfo> sendInfoList)
        {
            // This follows the same list wrapping as the other store steps. Only the request type,
            // and so the JSON shape, tells these calls apart, since they all post to the same
            // path.
            var data = new JalroTor.Models.Order.UnsendStoresCombineBox.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendStoresCombineBox.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 四肢出貨
        /// <summary>
        /// 四肢出貨
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendStoresFinish.Response UnsendStoresFinish(List<JalroTor.Models.Order.UnsendStoresFinish.Request.SendInfo> sendInfoList)
        {
            // The list is sent as given, and the typed response comes back only if the status is
            // 200 and basicCheckMsgList is null.
            var data = new JalroTor.Models.Order.UnsendStoresFinish.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendStoresFinish.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 標籤列印
        /// <summary>
        /// 標籤列印
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendStoresPrintPdf.Response UnsendStoresPrintPdf(List<JalroTor.Models.Order.UnsendStoresPrintPdf.Request.SendInfo> sendInfoList)
        {
            // The label request wraps the caller's list, and any file content in the reply stays
            // in the typed Response for the caller to handle.
            var data = new JalroTor.Models.Order.UnsendStoresPrintPdf.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendStoresPrintPdf.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion

        #region 三方物流
        #region 未四肢查詢
        /// <summary>
        /// 未四肢查詢
        /// </summary>
        /// <param name="third_fr_dd">日期啟始日期</param>
        /// <param name="third_to_dd">日期結束日期</param>
        /// <param name="third_receiver">收貨人</param>
        /// <param name="third_goodsCode">商品代碼</param>
        /// <param name="third_orderNo">訂單號碼</param>
        /// <param name="third_entpGoodsNo">品號</param>
        /// <param name="third_orderGb">訂單類型</param>
        /// <param name="third_delyGb">宅配類型</param>
        /// <param name="third_delyTemp">常溫溫層</param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendThirdQuery.Response UnsendThirdQuery(DateTime third_fr_dd, DateTime third_to_dd, JalroTor.Models.Order.UnsendThirdQuery.Request.EnumThirdDelyGb third_delyGb, JalroTor.Models.Order.UnsendThirdQuery.Request.EnumThirdDelyTemp third_delyTemp, string third_receiver = "", string third_goodsCode = "", string third_orderNo = "", string third_entpGoodsNo = "", JalroTor.Models.Order.UnsendThirdQuery.Request.EnumThirdOrderGb? third_orderGb = null)
        {
            // third_delyTemp is left-padded to two characters, so an enum value of 1 is sent as
            // "01" while 12 stays "12". third_delyGb is sent without padding. third_orderGb falls
            // back to "" when null, and the date and time fields are split as in the other range
            // queries.
            var data = new JalroTor.Models.Order.UnsendThirdQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.UnsendThirdQuery.Request.SendInfo
                {
                    third_fr_dd = third_fr_dd.ToString("yyyy/MM/dd"),
                    third_fr_hh = third_fr_dd.ToString("HH"),
                    third_fr_mm = third_fr_dd.ToString("mm"),
                    third_to_dd = third_to_dd.ToString("yyyy/MM/dd"),
                    third_to_hh = third_to_dd.ToString("HH"),
                    third_to_mm = third_to_dd.ToString("mm"),
                    third_receiver = third_receiver,
                    third_goodsCode = third_goodsCode,
                    third_orderNo = third_orderNo,
                    third_entpGoodsNo = third_entpGoodsNo,
                    third_orderGb = ((int?)third_orderGb)?.ToString()??"",
                    third_delyGb = ((int)third_delyGb).ToString(),
                    third_delyTemp = ((int)third_delyTemp).ToString().PadLeft(2,'0')
                }
            };

            // This returns one Response object for the whole query, not a list.
            return Post<JalroTor.Models.Order.UnsendThirdQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 商品核對
        /// <summary>
        /// 商品核對
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendThirdCheckGoods.Response UnsendThirdCheckGoods(List<JalroTor.Models.Order.UnsendThirdCheckGoods.Request.SendInfo> sendInfoList)
        {
            // This is the third-party counterpart of UnsendStoresCheckGoods, with the same
            // pass-through of the caller's list.
            var data = new JalroTor.Models.Order.UnsendThirdCheckGoods.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendThirdCheckGoods.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 合併箱號
        /// <summary>
        /// 合併箱號
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendThirdCombineBox.Response UnsendThirdCombineBox(List<JalroTor.Models.Order.UnsendThirdCombineBox.Request.SendInfo> sendInfoList)
        {
            // The caller's entries are sent unchanged, together with the client's shared
            // loginInfo.
            var data = new JalroTor.Models.Order.UnsendThirdCombineBox.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendThirdCombineBox.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 四肢出貨
        /// <summary>
        /// 四肢出貨
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendThirdFinish.Response UnsendThirdFinish(List<JalroTor.Models.Order.UnsendThirdFinish.Request.SendInfo> sendInfoList)
        {
            // Any non-null basicCheckMsgList in the reply turns into an Exception inside Post.
            var data = new JalroTor.Models.Order.UnsendThirdFinish.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendThirdFinish.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 標籤列印
        /// <summary>
        /// 標籤列印
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.UnsendThirdPrintPdf.Response UnsendThirdPrintPdf(List<JalroTor.Models.Order.UnsendThirdPrintPdf.Request.SendInfo> sendInfoList)
        {
            // The caller's list is wrapped as is. The request model type alone determines the JSON
            // body sent to "OrderServlet.do".
            var data = new JalroTor.Models.Order.UnsendThirdPrintPdf.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.UnsendThirdPrintPdf.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion
        #endregion

        #region 停止出貨查詢
        #region 停止出貨查詢
        /// <summary>
        /// 停止出貨查詢
        /// </summary>
        /// <param name="delyGb">取貨類別</param>
        /// <param name="receiver">收貨人</param>
        /// <param name="goodsCode">商品代碼</param>
        /// <param name="orderNo">訂單號碼</param>
        /// <param name="entp_goods_no">品號</param>
        /// <param name="third_orderGb">訂單類型</param>
        /// <returns></returns>
        public JalroTor.Models.Order.StopSendingQuery.Response StopSendingQuery(JalroTor.Models.Order.StopSendingQuery.EnumDelyGb delyGb, string receiver = "",string goodsCode = "",string orderNo = "",string entp_goods_no = "", JalroTor.Models.Order.UnsendThirdQuery.Request.EnumThirdOrderGb? third_orderGb = null)
        {
            // This query has no date range. Only the free-text filters and delyGb go into
            // sendInfo, and the required delyGb enum is sent as its integer text. The free-text
            // filters default to "" and so are sent as empty fields.
            var data = new JalroTor.Models.Order.StopSendingQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.StopSendingQuery.Request.SendInfo
                {
                    receiver = receiver,
                    goodsCode = goodsCode,
                    orderNo = orderNo,
                    entp_goods_no = entp_goods_no,
                    delyGb = ((int)delyGb).ToString()
                }
            };

            // The single Response is returned after Post's status and message-list checks.
            return Post<JalroTor.Models.Order.StopSendingQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 停止出貨確認
        /// <summary>
        /// 停止出貨確認
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.StopSendingConfirm.Response StopSendingConfirm(List<JalroTor.Models.Order.StopSendingConfirm.Request.SendInfo> sendInfoList)
        {
            // The confirmation list is forwarded unchanged with loginInfo attached.
            var data = new JalroTor.Models.Order.StopSendingConfirm.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.StopSendingConfirm.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion

        #region 回收訂單查詢
        #region 原廠回收明細查詢
        /// <summary>
        /// 原廠回收明細查詢
        /// </summary>
        /// <param name="company_fr_dd">起始日期</param>
        /// <param name="company_to_dd">結束日期</param>
        /// <param name="company_receiver">收貨人</param>
        /// <param name="company_goodsCode">商品代碼</param>
        /// <param name="company_orderNo">訂單號碼</param>
        /// <param name="company_entpGoodsNo">品號</param>
        /// <param name="company_claimGb">訂單類型</param>
        /// <returns></returns>
        public JalroTor.Models.Order.RecoverCompanyQuery.Response RecoverCompanyQuery(DateTime company_fr_dd, DateTime company_to_dd, string company_receiver = "", string company_goodsCode = "", string company_orderNo = "", string company_entpGoodsNo = "", JalroTor.Models.Order.RecoverCompanyQuery.EnumCompanyClaimGb? company_claimGb = null)
        {
            // Dates are split into date, hour and minute strings as in UnsendCompanyQuery.
            // company_claimGb becomes its integer text, or "" when null.
            var data = new JalroTor.Models.Order.RecoverCompanyQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.RecoverCompanyQuery.Request.SendInfo
                {
                    company_fr_dd = company_fr_dd.ToString("yyyy/MM/dd"),
                    company_fr_hh = company_fr_dd.ToString("HH"),
                    company_fr_mm = company_fr_dd.ToString("mm"),
                    company_to_dd = company_to_dd.ToString("yyyy/MM/dd"),
                    company_to_hh = company_to_dd.ToString("HH"),
                    company_to_mm = company_to_dd.ToString("mm"),
                    company_receiver = company_receiver,
                    company_goodsCode = company_goodsCode,
                    company_orderNo = company_orderNo,
                    company_entpGoodsNo = company_entpGoodsNo,
                    company_claimGb = ((int?)company_claimGb)?.ToString() ?? "",
                }
            };

            // Like every OrderServlet call, this posts to the shared path and relies on the body
            // shape.
            return Post<JalroTor.Models.Order.RecoverCompanyQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 原廠回收明細核對
        /// <summary>
        /// 原廠回收明細核對
        /// </summary>
        /// <param name="sendInfoList"></param>
        /// <returns></returns>
        public JalroTor.Models.Order.RecoverCompanyConfirm.Response RecoverCompanyConfirm(List<JalroTor.Models.Order.RecoverCompanyConfirm.Request.SendInfo> sendInfoList)
        {
            // The caller's list goes out as the sendInfoList of the request.
            var data = new JalroTor.Models.Order.RecoverCompanyConfirm.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.RecoverCompanyConfirm.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 門店回收明細查詢
        /// <summary>
        /// 門店回收明細查詢
        /// </summary>
        /// <param name="stores_fr_dd">起始日期</param>
        /// <param name="stores_to_dd">結束日期</param>
        /// <param name="stores_receiver">收貨人</param>
        /// <param name="dely_gb">出貨類別</param>
        /// <param name="stores_goodsCode">商品代碼</param>
        /// <param name="stores_orderNo">訂單號碼</param>
        /// <param name="stores_entpGoodsNo">品號</param>
        /// <param name="stores_claimGb">訂單類型</param>
        /// <returns></returns>
        public JalroTor.Models.Order.RecoverStoresQuery.Response RecoverStoresQuery(DateTime stores_fr_dd, DateTime stores_to_dd, string stores_receiver, JalroTor.Models.Order.RecoverStoresQuery.EnumDelyGb dely_gb, string stores_goodsCode = "", string stores_orderNo = "", string stores_entpGoodsNo = "", JalroTor.Models.Order.RecoverStoresQuery.EnumStoreClaimGb? stores_claimGb = null)
        {
            // Unlike the other receiver filters, stores_receiver has no default, so callers must
            // pass it. A null value is omitted from the JSON, while "" is sent. stores_claimGb
            // falls back to "", and dely_gb is always sent as integer text.
            var data = new JalroTor.Models.Order.RecoverStoresQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.RecoverStoresQuery.Request.SendInfo
                {
                    stores_fr_dd = stores_fr_dd.ToString("yyyy/MM/dd"),
                    stores_fr_hh = stores_fr_dd.ToString("HH"),
                    stores_fr_mm = stores_fr_dd.ToString("mm"),
                    stores_to_dd = stores_to_dd.ToString("yyyy/MM/dd"),
                    stores_to_hh = stores_to_dd.ToString("HH"),
                    stores_to_mm = stores_to_dd.ToString("mm"),
                    stores_receiver = stores_receiver,
                    stores_goodsCode = stores_goodsCode,
                    stores_orderNo = stores_orderNo,
                    stores_entpGoodsNo = stores_entpGoodsNo,
                    stores_claimGb = ((int?)stores_claimGb)?.ToString() ?? "", 
                    dely_gb = ((int)dely_gb).ToString(),
                }
            };

            // Errors reported in basicCheckMsgList become exceptions in Post.
            return Post<JalroTor.Models.Order.RecoverStoresQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 三方物流回收明細查詢
        /// <summary>
        /// 三方物流回收明細查詢
        /// </summary>
        /// <param name="third_fr_dd">起始日期</param>
        /// <param name="third_to_dd">結束日期</param>
        /// <param name="third_receiver">收貨人</param>
        /// <param name="third_delyGb">宅配類型</param>
        /// <param name="third_status">訂單類型</param>
        /// <param name="third_goodsCode">商品代碼</param>
        /// <param name="third_orderNo">訂單號碼</param>
        /// <param name="third_entpGoodsNo">品號</param>
        /// <param name="third_claimGb">常溫溫層</param>
        /// <returns></returns>
        public JalroTor.Models.Order.RecoverThirdQuery.Response RecoverThirdQuery(DateTime third_fr_dd, DateTime third_to_dd, string third_receiver, JalroTor.Models.Order.RecoverThirdQuery.EnumThirdDelyGb third_delyGb,JalroTor.Models.Order.RecoverThirdQuery.EnumThirdStatus third_status, string third_goodsCode = "", string third_orderNo = "", string third_entpGoodsNo = "", JalroTor.Models.Order.RecoverThirdQuery.EnumThirdClaimGb? third_claimGb = null)
        {
            // third_receiver, third_delyGb and third_status are required. Both enums are sent as
            // plain integer text with no padding, unlike third_delyTemp in UnsendThirdQuery, and a
            // null third_claimGb becomes "".
            var data = new JalroTor.Models.Order.RecoverThirdQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.RecoverThirdQuery.Request.SendInfo
                {
                    third_fr_dd = third_fr_dd.ToString("yyyy/MM/dd"),
                    third_fr_hh = third_fr_dd.ToString("HH"),
                    third_fr_mm = third_fr_dd.ToString("mm"),
                    third_to_dd = third_to_dd.ToString("yyyy/MM/dd"),
                    third_to_hh = third_to_dd.ToString("HH"),
                    third_to_mm = third_to_dd.ToString("mm"),
                    third_receiver = third_receiver,
                    third_goodsCode = third_goodsCode,
                    third_orderNo = third_orderNo,
                    third_entpGoodsNo = third_entpGoodsNo,
                    third_claimGb = ((int?)third_claimGb)?.ToString() ?? "",
                    third_delyGb = ((int)third_delyGb).ToString(),
                    third_status = ((int)third_status).ToString()
                }
            };

            // This returns the single typed Response once Post's checks pass.
            return Post<JalroTor.Models.Order.RecoverThirdQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 物流狀態查詢
        #region 原廠物流狀態查詢
        /// <summary>
        /// The status query takes a required status enum and a date range with minute precision.
        /// The field names differ from the company_* queries (fromDate, fromHour, fromMinute and so
        /// on), but the same three-way split is applied.
        /// </summary>
        public JalroTor.Models.Order.SendingCompanyQuery.Response SendingCompanyQuery(DateTime fromDate, DateTime toDate, JalroTor.Models.Order.SendingCompanyQuery.EnumStatus status, string qryGoodsCode = "", string receiver = "", string entpGoodsCode = "", string orderNo = "")
        {
            // For example, a toDate at 23:59 produces toHour "23" and toMinute "59". The status
            // enum is sent as its integer text, and the optional filters default to "".
            var data = new JalroTor.Models.Order.SendingCompanyQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.SendingCompanyQuery.Request.SendInfo
                {
                    fromDate = fromDate.ToString("yyyy/MM/dd"),
                    fromHour = fromDate.ToString("HH"),
                    fromMinute = fromDate.ToString("mm"),
                    toDate = toDate.ToString("yyyy/MM/dd"),
                    toHour = toDate.ToString("HH"),
                    toMinute = toDate.ToString("mm"),
                    qryGoodsCode = qryGoodsCode,
                    receiver = receiver,
                    entpGoodsCode = entpGoodsCode,
                    orderNo = orderNo,
                    status = ((int)status).ToString()
                }
            };

            return Post<JalroTor.Models.Order.SendingCompanyQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 門店物流狀態查詢
        /// <summary>
        /// The store variant adds a required dely_gb enum. Both enums are sent as integer text
        /// alongside the split date range.
        /// </summary>
        public JalroTor.Models.Order.SendingStoresQuery.Response SendingStoresQuery(DateTime fromDate, DateTime toDate, JalroTor.Models.Order.SendingStoresQuery.EnumStatus status, JalroTor.Models.Order.SendingStoresQuery.EnumDelyGb dely_gb, string qryGoodsCode = "", string receiver = "", string orderNo = "", string entpGoodsCode = "")
        {
            // The field set matches SendingCompanyQuery, with dely_gb added last. Optional filters
            // that are left out are sent as empty strings.
            var data = new JalroTor.Models.Order.SendingStoresQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.SendingStoresQuery.Request.SendInfo
                {
                    fromDate = fromDate.ToString("yyyy/MM/dd"),
                    fromHour = fromDate.ToString("HH"),
                    fromMinute = fromDate.ToString("mm"),
                    toDate = toDate.ToString("yyyy/MM/dd"),
                    toHour = toDate.ToString("HH"),
                    toMinute = toDate.ToString("mm"),
                    qryGoodsCode = qryGoodsCode,
                    receiver = receiver,
                    orderNo = orderNo,
                    entpGoodsCode = entpGoodsCode,
                    status = ((int)status).ToString(),
                    dely_gb = ((int)dely_gb).ToString()
                }
            };

            return Post<JalroTor.Models.Order.SendingStoresQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 三方物流物流狀態查詢
        /// <summary>
        /// The third-party variant replaces dely_gb with a required logistics enum, which is also
        /// sent as integer text.
        /// </summary>
        public JalroTor.Models.Order.SendingThirdQuery.Response SendingThirdQuery(DateTime fromDate, DateTime toDate, JalroTor.Models.Order.SendingThirdQuery.EnumStatus status, JalroTor.Models.Order.SendingThirdQuery.EnumLogistics logistics,string qryGoodsCode = "", string receiver = "", string orderNo = "", string entpGoodsCode = "")
        {
            // The range is split into date, hour and minute strings, and status and logistics
            // become integer text.
            var data = new JalroTor.Models.Order.SendingThirdQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.SendingThirdQuery.Request.SendInfo
                {
                    fromDate = fromDate.ToString("yyyy/MM/dd"),
                    fromHour = fromDate.ToString("HH"),
                    fromMinute = fromDate.ToString("mm"),
                    toDate = toDate.ToString("yyyy/MM/dd"),
                    toHour = toDate.ToString("HH"),
                    toMinute = toDate.ToString("mm"),
                    qryGoodsCode = qryGoodsCode,
                    receiver = receiver,
                    status = ((int)status).ToString(),
                    orderNo = orderNo,
                    logistics = ((int)logistics).ToString(),
                    entpGoodsCode = entpGoodsCode
                }
            };

            return Post<JalroTor.Models.Order.SendingThirdQuery.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion
        #endregion

        #region 訂單作業
        #region 出貨前退貨
        /// <summary>
        /// 出貨前退貨
        /// </summary>
        /// <param name="orderNo">訂單編號</param>
        /// <param name="slipNo">出貨明細編號</param>
        /// <returns></returns>
        public JalroTor.Models.Order.OrderBackQuery.Response OrderBackQuery(string orderNo, string slipNo)
        {
            // Both identifiers are sent as given, with no formatting. Either one may be null, in
            // which case it is left out of the JSON.
            var data = new JalroTor.Models.Order.OrderBackQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.OrderBackQuery.Request.SendInfo
                {
                    orderNo = orderNo,
                    slipNo = slipNo,
                }
            };

            return Post<JalroTor.Models.Order.OrderBackQuery.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 商品關聯查詢
        /// <summary>
        /// 商品關聯查詢
        /// </summary>
        /// <param name="stDate">起始日期</param>
        /// <param name="edDate">結束日期</param>
        /// <param name="goodsCode">商品代碼</param>
        /// <param name="entpGoodsNo">品號</param>
        /// <returns></returns>
        public JalroTor.Models.Order.OrderGoodsQuery.Response OrderGoodsStatisticsQuery(DateTime stDate, DateTime edDate, string goodsCode = "", string entpGoodsNo = "")
        {
            // Only whole days are sent here: stDate and edDate use "yyyy/MM/dd" with no hour or
            // minute fields, unlike the other range queries.
            var data = new JalroTor.Models.Order.OrderGoodsQuery.Request
            {
                loginInfo = this.loginInfo,
                sendInfo = new JalroTor.Models.Order.OrderGoodsQuery.Request.SendInfo
                {
                    stDate = stDate.ToString("yyyy/MM/dd"),
                    edDate = edDate.ToString("yyyy/MM/dd"),
                    goodsCode = goodsCode,
                    entpGoodsNo = entpGoodsNo,
                }
            };

            return Post<JalroTor.Models.Order.OrderGoodsQuery.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion

        #region 回收核對
        #region 門店回收核對
        /// <summary>
        /// The store recovery check forwards the caller's list with loginInfo attached and returns
        /// the single typed Response.
        /// </summary>
        public JalroTor.Models.Order.RecoverStoresConfirm.Response RecoverStoresConfirm(List<JalroTor.Models.Order.RecoverStoresConfirm.Request.SendInfo> sendInfoList)
        {
            var data = new JalroTor.Models.Order.RecoverStoresConfirm.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.RecoverStoresConfirm.Response>("OrderServlet.do", data);
        }
        #endregion
        #region 三方物流發送核對訊息
        /// <summary>
        /// The caller supplies the message entries, and they are sent unchanged in sendInfoList.
        /// </summary>
        public JalroTor.Models.Order.RecoverThirdSaveMsg.Response RecoverThirdSaveMsg(List<JalroTor.Models.Order.RecoverThirdSaveMsg.Request.SendInfo> sendInfoList)
        {
            var data = new JalroTor.Models.Order.RecoverThirdSaveMsg.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.RecoverThirdSaveMsg.Response>("OrderServlet.do", data);
        }
        #endregion

        #region 三方物流確認核對訊息
        /// <summary>
        /// The caller's confirmation list is sent unchanged to the shared servlet path.
        /// </summary>
        public JalroTor.Models.Order.RecoverThirdConfirm.Response RecoverThirdConfirm(List<JalroTor.Models.Order.RecoverThirdConfirm.Request.SendInfo> sendInfoList)
        {
            var data = new JalroTor.Models.Order.RecoverThirdConfirm.Request
            {
                loginInfo = this.loginInfo,
                sendInfoList = sendInfoList
            };

            return Post<JalroTor.Models.Order.RecoverThirdConfirm.Response>("OrderServlet.do", data);
        }
        #endregion
        #endregion

        /// <summary>
        /// This is a Json.NET converter that only writes, and it applies only to int values. It
        /// emits each int as a JSON string token instead of a number, so 42 is written as "42" with
        /// quotes.
        /// </summary>
        internal sealed class FormatNumbersAsTextConverter : JsonConverter
        {
            /// <summary>
            /// Because CanRead is false, Json.NET never asks this converter to read, and
            /// deserialization of ints falls back to the default handling.
            /// </summary>
            public override bool CanRead
            {
                get { return false; }
            }

            public override bool CanWrite
            {
                get { return true; }
            }

            /// <summary>
            /// The match is by exact type, so long, short and enum values are not converted even
            /// though enums are backed by integers.
            /// </summary>
            public override bool CanConvert(Type type)
            {
                return type == typeof(int);
            }

            public override void WriteJson(JsonWriter writer, object value, JsonSerializer serializer)
            {
                // Unboxing to int is valid because CanConvert only accepts typeof(int).
                int number = (int)value;
                // InvariantCulture keeps the text free of culture-specific digits or signs, so -5
                // is always written as "-5".
                writer.WriteValue(number.ToString(CultureInfo.InvariantCulture));
            }

            public override object ReadJson(JsonReader reader, Type type, object existingValue, JsonSerializer serializer)
            {
                // Json.NET does not call this while CanRead returns false.
                throw new NotSupportedException();
            }
        }
    }
}
