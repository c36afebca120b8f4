using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using RestSharp;
using ShopeeSdkV2.Models;
using System;
using System.Collections.Generic;

namespace ShopeeSdkV2
{
    /// <summary>
    /// Entry point of the SDK for one partner and shop. Every call carries partner_id, timestamp
    /// and sign (HMAC-SHA256 of partner id + path + timestamp + access token + shop id) in the
    /// query; get_* calls send their fields as query parameters, the others as a JSON body.
    /// </summary>
    public class Client
    {
        public long partner_id { get; }
        public long shop_id { get; }
        /// <summary>
        /// Set by GetAccessToken and RefreshAccessToken when they succeed.
        /// </summary>
        public string access_token { get; set; }
        string partner_key { get; }
        RestClient RestClient { get; }

        public Client(long partner_id, string partner_key, long shop_id, string access_token = null)
        {
            this.partner_id = partner_id;
            this.partner_key = partner_key;
            this.shop_id = shop_id;
            this.access_token = access_token;
            this.RestClient = new RestClient(Properties.Settings.Default.APIURL);
        }

        #region 授權
        public Models.Core.AccessTokenResponse GetAccessToken(string code)
        {
            return Token("/api/v2/auth/token/get", new Models.Core.GetAccesstokenRequest { code = code });
        }

        public Models.Core.AccessTokenResponse RefreshAccessToken(string refresh_token)
        {
            return Token("/api/v2/auth/access_token/get", new Models.Core.RefreshAccessTokenRequest { refresh_token = refresh_token });
        }

        Models.Core.AccessTokenResponse Token(string path, Models.Core.Request data)
        {
            data.partner_id = partner_id;
            data.shop_id = shop_id;
            var result = Call<Models.Core.AccessTokenResponse>(Method.POST, path, data, false);
            if (string.IsNullOrEmpty(result.error))
            {
                access_token = result.access_token;
            }
            return result;
        }
        #endregion

        #region 商品
        public Product.GetItemBaseInfo.GetItemBaseInfoResponse GetItemBaseInfo(List<long> item_id_list, bool? need_tax_info = null, bool? need_complaint_policy = null)
        {
            return Call<Product.GetItemBaseInfo.GetItemBaseInfoResponse>(Method.GET, "/api/v2/product/get_item_base_info", new Product.GetItemBaseInfo.GetItemBaseInfoRequest(item_id_list, need_tax_info, need_complaint_policy));
        }

        public Product.GetModelList.GetModelListResponse GetModelList(long item_id)
        {
            return Call<Product.GetModelList.GetModelListResponse>(Method.GET, "/api/v2/product/get_model_list", new Product.GetModelList.GetModelListRequest(item_id));
        }
        #endregion

        #region 訂單
        public Order.GetOrderList.GetOrderListResponse GetOrderList(Order.GetOrderList.EnumTimeRangeField time_range_field, DateTime time_from, DateTime time_to, long page_size, string cursor, Order.EnumOrderStatus? order_status = null)
        {
            return Call<Order.GetOrderList.GetOrderListResponse>(Method.GET, "/api/v2/order/get_order_list", new Order.GetOrderList.GetOrderListRequest(time_range_field, time_from, time_to, page_size, cursor, order_status));
        }

        public Order.CancelOrder.CancelOrderResponse CancelOrder(string order_sn, Order.EnumOrderCancelReason cancel_reason, List<Order.CancelOrder.CancelOrderRequest.Item> item_list = null)
        {
            return Call<Order.CancelOrder.CancelOrderResponse>(Method.POST, "/api/v2/order/cancel_order", new Order.CancelOrder.CancelOrderRequest(order_sn, cancel_reason, item_list));
        }

        public Order.GetOrderDetail.GetOrderDetailResponse GetOrderDetail(string[] order_sn_list)
        {
            return Call<Order.GetOrderDetail.GetOrderDetailResponse>(Method.GET, "/api/v2/order/get_order_detail", new Order.GetOrderDetail.GetOrderDetailRequest(order_sn_list));
        }
        #endregion

        #region 運單
        public Logistics.GetTrackingNumber.GetTrackingNumberResponse GetTrackingNumber(string order_sn, string package_number = null)
        {
            return Call<Logistics.GetTrackingNumber.GetTrackingNumberResponse>(Method.GET, "/api/v2/logistics/get_tracking_number", new Logistics.GetTrackingNumber.GetTrackingNumberRequest(order_sn, package_number));
        }

        public Logistics.CreateShippingDocument.CreateShippingDocumentResponse CreateShippingDocument(List<Logistics.CreateShippingDocument.CreateShippingDocumentRequest.Order> order_list)
        {
            return Call<Logistics.CreateShippingDocument.CreateShippingDocumentResponse>(Method.POST, "/api/v2/logistics/create_shipping_document", new Logistics.CreateShippingDocument.CreateShippingDocumentRequest(order_list));
        }

        /// <summary>
        /// Sent as a JSON body like the other order_list calls.
        /// </summary>
        public Logistics.GetShippingDocumentResult.GetShippingDocumentResultResponse GetShippingDocumentResult(List<Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest.Order> order_list)
        {
            return Call<Logistics.GetShippingDocumentResult.GetShippingDocumentResultResponse>(Method.POST, "/api/v2/logistics/get_shipping_document_result", new Logistics.GetShippingDocumentResult.GetShippingDocumentResultRequest(order_list));
        }

        /// <summary>以訂單號</summary>
        public byte[] 產生蝦皮大宗物流出貨單PDF(string order_sn) => DownloadShippingDocument(order_sn);
        /// <summary>以訂單號</summary>
        public byte[] 產生蝦皮店到店出貨單PDF(string order_sn) => DownloadShippingDocument(order_sn);
        /// <summary>以訂單號</summary>
        public byte[] 產生OK店到店出貨單PDF(string order_sn) => DownloadShippingDocument(order_sn);
        /// <summary>以貨運單號</summary>
        public byte[] 產生全家出貨單PDF(string tracking_number) => DownloadShippingDocument(tracking_number);
        /// <summary>以貨運單號</summary>
        public byte[] 產生711出貨單PDF(string tracking_number) => DownloadShippingDocument(tracking_number);
        /// <summary>以貨運單號</summary>
        public byte[] 產生萊爾富出貨單PDF(string tracking_number) => DownloadShippingDocument(tracking_number);

        /// <summary>
        /// The PDF of the created shipping document; an empty array when the reply is not a PDF
        /// (the server answers an error as JSON).
        /// </summary>
        byte[] DownloadShippingDocument(string number)
        {
            var data = new Logistics.DownloadShippingDocument.DownloadShippingDocumentRequest(new List<Logistics.DownloadShippingDocument.DownloadShippingDocumentRequest.Order> { new Logistics.DownloadShippingDocument.DownloadShippingDocumentRequest.Order(number) });
            var response = Execute(Method.POST, "/api/v2/logistics/download_shipping_document", data, true);
            return (response.ContentType ?? "").StartsWith("application/pdf") ? response.RawBytes : new byte[0];
        }
        #endregion

        #region 一般通用
        T Call<T>(Method method, string path, Models.Core.Request data, bool shop = true) where T : Models.Core.Response
        {
            return JsonConvert.DeserializeObject<T>(Execute(method, path, data, shop).Content);
        }

        /// <summary>
        /// Shop calls carry access_token and shop_id in the query and sign them too; the auth
        /// calls sign partner id + path + timestamp only.
        /// </summary>
        IRestResponse Execute(Method method, string path, Models.Core.Request data, bool shop)
        {
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;
            long timestamp = DateTime.Now.ToTimeStamp();
            var request = new RestRequest(path, method);
            request.AddQueryParameter("partner_id", partner_id.ToString());
            request.AddQueryParameter("timestamp", timestamp.ToString());
            request.AddQueryParameter("sign", (partner_id + path + timestamp + (shop ? access_token + shop_id : "")).ToHMACSHA256(partner_key));
            var fields = JObject.FromObject(data, new JsonSerializer { NullValueHandling = NullValueHandling.Ignore });
            if (shop)
            {
                request.AddQueryParameter("access_token", access_token);
                request.AddQueryParameter("shop_id", shop_id.ToString());
                fields.Remove("partner_id");
                fields.Remove("shop_id");
                fields.Remove("access_token");
            }
            if (method == Method.GET)
            {
                foreach (var field in fields.Properties())
                {
                    request.AddQueryParameter(field.Name, field.Value.Type == JTokenType.Boolean ? field.Value.ToString().ToLower() : field.Value.ToString());
                }
            }
            else
            {
                request.AddParameter(new Parameter("application/json", fields.ToString(Formatting.None), "application/json", ParameterType.RequestBody));
            }
            var response = RestClient.Execute(request);
            if (response.ResponseStatus != ResponseStatus.Completed)
            {
                throw new Exception(response.ErrorMessage);
            }
            return response;
        }
        #endregion
    }
}
