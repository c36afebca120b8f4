/*
 * Request and response models for the order operations, grouped as one nested class per operation,
 * each holding its request, its response and any enum it needs. Every request inherits the common
 * partner, shop and token fields from Core.Request, and every response inherits the common request
 * id, error, message and warning fields from Core.Response. Request constructors turn typed
 * arguments such as enums, DateTime values and string arrays into the plain strings and numbers
 * stored in the properties. List calls page with a cursor: start with an empty cursor, then send
 * back each returned next_cursor while more is true.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace ShopeeSdkV2.Models
{
    public class Order
    {
        public class GetOrderList
        {

            public class GetOrderListRequest : Core.Request
            {
                /// <summary>
                /// This is the only constructor, so the initializers on page_size and cursor are
                /// always overwritten by the arguments; passing null as cursor stores null, not the
                /// "" default.
                /// </summary>
                public GetOrderListRequest(EnumTimeRangeField time_range_field, DateTime time_from, DateTime time_to, long page_size, string cursor, EnumOrderStatus? order_status = null, string response_optional_fields = null)
                {
                    // The enum member name becomes the sent value, e.g.
                    // EnumTimeRangeField.update_time is stored as "update_time", so renaming a
                    // member changes what is sent.
                    this.time_range_field = time_range_field.ToString();
                    // Both bounds are converted by ToTimeStamp into longs; nothing here checks
                    // that time_from comes before time_to.
                    this.time_from = time_from.ToTimeStamp();
                    this.time_to = time_to.ToTimeStamp();
                    this.page_size = page_size;
                    this.cursor = cursor;
                    // With no status filter the null-conditional leaves order_status null; with
                    // EnumOrderStatus.READY_TO_SHIP it becomes "READY_TO_SHIP".
                    this.order_status = order_status?.ToString();
                    this.response_optional_fields = response_optional_fields;
                }

                public string time_range_field { get; set; }  //時間區間的種類 create_time 及 update_time 
                public long time_from { get; set; } //時間起點
                public long time_to { get; set; } //時間末端
                public long page_size { get; set; } = 100L;
                public string cursor { get; set; } = "";
                public string order_status { get; set; }
                public string response_optional_fields { get; set; } //增設回覆

            }



            public class GetOrderListResponse : Core.Response
            {
                /// <summary>
                /// The payload sits under a nested response object, apart from the inherited error
                /// fields at the top level.
                /// </summary>
                public _Response response { get; set; }

                public class _Response
                {
                    /// <summary>
                    /// When more is true, next_cursor goes back in as the cursor of a new request
                    /// to fetch the following page.
                    /// </summary>
                    public bool more { get; set; }
                    public List<Order> order_list { get; set; }
                    public string next_cursor { get; set; }

                    /// <summary>
                    /// This nested Order hides the outer Order class inside _Response, so
                    /// order_list holds these two-field summaries, not the enclosing model.
                    /// </summary>
                    public class Order
                    {
                        public string order_sn { get; set; }
                        public string order_status { get; set; }
                    }


                }
            }
            public enum EnumTimeRangeField
            {
                /// <summary>
                /// Lowercase because ToString sends these names unchanged as time_range_field.
                /// </summary>
                create_time, update_time
            }
        }

        public class GetShipmentList
        {

            public class GetShipmentListRequest : Core.Request
            {
                /// <summary>
                /// Unlike GetOrderListRequest, both arguments are optional, so new
                /// GetShipmentListRequest() asks for the first page with a page size of 100.
                /// </summary>
                public GetShipmentListRequest(string cursor = "", long page_size = 100)
                {
                    this.cursor = cursor;
                    this.page_size = page_size;
                }
                public string cursor { get; set; } = "";
                /// <summary>
                /// 頁面大小
                /// </summary>
                public long page_size { get; set; } = 100;

            }



            public class GetShipmentListResponse : Core.Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public bool more { get; set; }
                    /// <summary>
                    /// Order is not nested in _Response here; the name resolves to
                    /// GetShipmentListResponse.Order declared below, which pairs an order serial
                    /// number with a package number.
                    /// </summary>
                    public List<Order> order_list { get; set; }
                    public string next_cursor { get; set; }

                }

                public class Order
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
        }

        public class GetOrderDetail
        {

            public class GetOrderDetailRequest : Core.Request
            {
                /// <summary>
                /// Joins the serial numbers into one comma-separated string, e.g. {"A1","B2"}
                /// becomes "A1,B2"; an empty array gives an empty string and a null array makes
                /// String.Join throw.
                /// </summary>
                public GetOrderDetailRequest(string[] order_sn_list)
                {
                    this.order_sn_list = String.Join(",", order_sn_list);

                    // The same fixed set of optional fields is requested on every call and callers
                    // cannot choose it; a field that should come back must be listed here and also
                    // have a matching property on the response Order.
                    string[] response_optional_fields = new string[] {
                        "buyer_user_id",
                        "buyer_username",
                        "estimated_shipping_fee",
                        "recipient_address",
                        "actual_shipping_fee ",
                        "goods_to_declare",
                        "note",
                        "note_update_time",
                        "item_list",
                        "pay_time",
                        "dropshipper",
                        "dropshipper_phone",
                        "split_up",
                        "buyer_cancel_reason",
                        "cancel_by",
                        "cancel_reason",
                        "actual_shipping_fee_confirmed",
                        "buyer_cpf_id",
                        "fulfillment_flag",
                        "pickup_done_time",
                        "package_list",
                        "shipping_carrier",
                        "payment_method",
                        "total_amount",
                        "buyer_username",
                        "invoice_data",
                        "checkout_shipping_carrier",
                        "reverse_shipping_fee",
                        "order_chargeable_weight_gram"
                    };
                    // Stored as one comma-separated string, the same way as the serial numbers.
                    this.response_optional_fields = String.Join(",", response_optional_fields);
                }
                public string order_sn_list { get; set; } //訂單編號

                public string response_optional_fields { get; set; } //頁面回應

            }



            public class GetOrderDetailResponse : Core.Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    /// <summary>
                    /// Holds the orders returned for the serial numbers given in the request.
                    /// </summary>
                    public List<Order> order_list { get; set; }
                    public class Order
                    {
                        public string checkout_shipping_carrier { get; set; }
                        /// <summary>
                        /// Non-nullable float and bool properties keep 0 or false when the field is
                        /// absent, so a missing fee cannot be told apart from a real zero; the
                        /// long? properties stay null instead.
                        /// </summary>
                        public float actual_shipping_fee { get; set; }
                        public bool actual_shipping_fee_confirmed { get; set; }
                        public string buyer_cancel_reason { get; set; }
                        public string buyer_cpf_id { get; set; }
                        public long? buyer_user_id { get; set; }
                        public string buyer_username { get; set; }
                        public string cancel_by { get; set; }
                        public string cancel_reason { get; set; }
                        public bool cod { get; set; }
                        public long? create_time { get; set; }
                        public string currency { get; set; }
                        public long? days_to_ship { get; set; }
                        public string dropshipper { get; set; }
                        public string dropshipper_phone { get; set; }
                        public float estimated_shipping_fee { get; set; }
                        public string fulfillment_flag { get; set; }
                        public bool goods_to_declare { get; set; }
                        /// <summary>
                        /// Typed as object, so its shape is whatever the deserializer produces and
                        /// readers must inspect it at runtime.
                        /// </summary>
                        public object invoice_data { get; set; }
                        public List<Item> item_list { get; set; }
                        /// <summary>
                        /// Each package carries its own item_list of the same Item type used at
                        /// order level, listing the items packed in it.
                        /// </summary>
                        public List<Package> package_list { get; set; }
                        public string message_to_seller { get; set; }
                        public string note { get; set; }
                        public long? note_update_time { get; set; }
                        public string order_sn { get; set; }
                        public string order_status { get; set; }
                        public long? pay_time { get; set; }
                        public string payment_method { get; set; }
                        public long? pickup_done_time { get; set; }
                        public RecipientAddress recipient_address { get; set; }
                        public string region { get; set; }
                        public long? reverse_shipping_fee { get; set; }
                        public long? ship_by_date { get; set; }
                        public string shipping_carrier { get; set; }
                        public bool split_up { get; set; }
                        /// <summary>
                        /// Amounts use mixed types: total_amount is double, the shipping fees are
                        /// float and item prices are long, so take care when combining them.
                        /// </summary>
                        public double total_amount { get; set; }
                        public long? update_time { get; set; }

                        public class Package
                        {
                            public string package_number { get; set; }
                            public string logistics_status { get; set; }
                            public string shipping_carrier { get; set; }
                            public List<Item> item_list { get; set; }

                        }

                        public class Item
                        {
                            public long item_id { get; set; }
                            public string item_name { get; set; }
                            public string item_sku { get; set; }
                            public long model_id { get; set; }
                            public string model_name { get; set; }
                            public string model_sku { get; set; }
                            public long model_quantity_purchased { get; set; }
                            public long model_original_price { get; set; }
                            public long model_discounted_price { get; set; }
                            public bool wholesale { get; set; }
                            public double weight { get; set; }
                            public bool add_on_deal { get; set; }
                            public bool main_item { get; set; }
                            public long add_on_deal_id { get; set; }
                            public string promotion_type { get; set; }
                            public long promotion_id { get; set; }
                            public long order_item_id { get; set; }
                            public long promotion_group_id { get; set; }
                            public ImageInfo image_info { get; set; }
                            /// <summary>
                            /// Typed as object like invoice_data, so no particular shape is
                            /// assumed.
                            /// </summary>
                            public object product_location_id { get; set; }
                            public class ImageInfo
                            {
                                public string image_url { get; set; }
                            }
                        }

                        public class RecipientAddress
                        {
                            public string name { get; set; }
                            public string phone { get; set; }
                            public string town { get; set; }
                            public string district { get; set; }
                            public string city { get; set; }
                            public string state { get; set; }
                            public string region { get; set; }
                            public string zipcode { get; set; }
                            public string full_address { get; set; }
                        }


                    }
                }
            }
        }

        public class SplitOrder
        {

            public class SplitOrderRequest : Core.Request
            {
                /// <summary>
                /// package_list is kept as the same list object that was passed in, so changing
                /// that list afterwards changes the request.
                /// </summary>
                public SplitOrderRequest(string order_sn, List<Package> package_list)
                {
                    this.order_sn = order_sn;
                    this.package_list = package_list;

                }

                public string order_sn { get; set; } //訂單編號
                public List<Package> package_list { get; set; } // 包裹清單

                /// <summary>
                /// In the request the order item and promotion group ids are nullable and default
                /// to null when not passed, whereas the response Item below uses plain longs.
                /// </summary>
                public class Item
                {
                    public Item(long item_id, long model_id, long? order_item_id = null, long? promotion_group_id = null)
                    {
                        this.item_id = item_id;
                        this.model_id = model_id;
                        this.order_item_id = order_item_id;
                        this.promotion_group_id = promotion_group_id;
                    }
                    public long item_id { get; set; } // 商品ID
                    public long model_id { get; set; } // 規格ID
                    public long? order_item_id { get; set; } //訂單品項ID

                    public long? promotion_group_id { get; set; } //促銷編號 


                }

                /// <summary>
                /// Package has no constructor, so item_list must be set through an initializer or
                /// it stays null.
                /// </summary>
                public class Package
                {
                    public List<Item> item_list { get; set; }
                }

            }



            public class SplitOrderResponse : Core.Response
            {
                /// <summary>
                /// Echoes the order serial number with the resulting packages, each identified by
                /// its own package_number.
                /// </summary>
                public _Response response { get; set; }

                public class _Response
                {
                    public string order_sn { get; set; }
                    public List<Package> package_list { get; set; }
                    public class Package
                    {
                        public string package_number { get; set; }
                        public List<Item> item_list { get; set; }
                        public class Item
                        {
                            public long item_id { get; set; }
                            public long model_id { get; set; }
                            public long order_item_id { get; set; }
                            public long promotion_group_id { get; set; }
                        }
                    }
                }
            }
        }

        public class UnsplitOrder
        {

            public class UnsplitOrderRequest : Core.Request
            {
                public UnsplitOrderRequest(string order_sn)
                {
                    this.order_sn = order_sn;
                }

                public string order_sn { get; set; } //訂單編號

            }
            /// <summary>
            /// Adds no fields; the result is read from the inherited error and message.
            /// </summary>
            public class UnsplitOrderResponse : Core.Response
            {
            }
        }

        public class CancelOrder
        {

            public class CancelOrderRequest : Core.Request
            {

                /// <summary>
                /// The reason is sent by enum name, e.g. EnumOrderCancelReason.OUT_OF_STOCK becomes
                /// "OUT_OF_STOCK"; item_list is stored as passed and may be null.
                /// </summary>
                public CancelOrderRequest(string order_sn, EnumOrderCancelReason cancel_reason, List<Item> item_list)
                {
                    this.order_sn = order_sn;
                    this.cancel_reason = cancel_reason.ToString();
                    this.item_list = item_list;
                }
                public string order_sn { get; set; } //訂單編號
                public string cancel_reason { get; set; } //取消原因，可能的值包含"OUT_OF_STOCK"，"CUSTOMER_REQUEST"，'UNDELIVERABLE_AREA“.

                public List<Item> item_list { get; set; } //input可選的字段。關閉一個訂單中的商品。如果沒有提供，訂單中的所有商品都將被關閉。
                public class Item
                {
                    public Item(long item_id, long model_id)
                    {
                        this.item_id = item_id;
                        this.model_id = model_id;
                    }
                    public long item_id { get; set; } //商品編號
                    public long model_id { get; set; } //模型編號

                }
            }

            public class CancelOrderResponse : Core.Response
            {
            }

        }

        public class HandleBuyerCancellation
        {

            public class HandleBuyerCancellationRequest : Core.Request
            {

                public HandleBuyerCancellationRequest(string order_sn, EnumOperation operation)
                {
                    this.order_sn = order_sn;
                    // Stored as "ACCEPT" or "REJECT", the member names of EnumOperation.
                    this.operation = operation.ToString();
                }
                public string order_sn { get; set; } //訂單編號
                public string operation { get; set; }

            }


            public class HandleBuyerCancellationResponse : Core.Response
            {
                /// <summary>
                /// update_time sits directly on the response next to the inherited fields, not
                /// under a nested response object as in the list calls.
                /// </summary>
                public long update_time { get; set; } //訂單更新時間
            }
            public enum EnumOperation
            {
                ACCEPT,//接受
                REJECT //拒絕
            }
        }

        public class SetNote
        {

            public class SetNoteRequest : Core.Request
            {

                public SetNoteRequest(string order_sn, string note)
                {
                    this.order_sn = order_sn;
                    this.note = note;
                }
                public string order_sn { get; set; } //訂單編號
                public string note { get; set; } //備註

            }

            public class SetNoteResponse : Core.Response
            {
            }
        }
        public class AddInvoiceData
        {

            public class AddInvoiceDataRequest : Core.Request
            {

                public AddInvoiceDataRequest(string order_sn, InvoiceData invoice_data)
                {
                    this.order_sn = order_sn;
                    this.invoice_data = invoice_data;
                }
                public string order_sn { get; set; } //訂單編號
                public InvoiceData invoice_data { get; set; } //新增或是修改發票資料
                public class InvoiceData
                {
                    /// <summary>
                    /// All seven values are required at construction; issue_date is a long
                    /// timestamp and both amounts are doubles.
                    /// </summary>
                    public InvoiceData(string number, string series_number, string access_key, long issue_date, double total_value, double products_total_value, string tax_code)
                    {
                        this.number = number;
                        this.series_number = series_number;
                        this.access_key = access_key;
                        this.issue_date = issue_date;
                        this.total_value = total_value;
                        this.products_total_value = products_total_value;
                        this.tax_code = tax_code;
                    }
                    public string number { get; set; } //發票號碼
                    public string series_number { get; set; } //發票序列號

                    public string access_key { get; set; }//發票存取碼

                    public long issue_date { get; set; } //發票開給買方的時間戳記

                    public double total_value { get; set; } //發票總額

                    public double products_total_value { get; set; } //商品總金額

                    public string tax_code { get; set; } //發票稅籍編碼


                }

            }

            public class AddInvoiceDataResponse : Core.Response
            {
            }
        }

        public class GetPendingBuyerInvoiceOrderList
        {

            public class GetPendingBuyerInvoiceOrderListRequest : Core.Request
            {

                /// <summary>
                /// The constructor overwrites the defaults, so pass 100 and an empty cursor to get
                /// the same values as the initializers.
                /// </summary>
                public GetPendingBuyerInvoiceOrderListRequest(long page_size, string cursor)
                {
                    this.page_size = page_size;
                    this.cursor = cursor;
                }
                public long page_size { get; set; } = 100; //頁面大小
                public string cursor { get; set; } = "";  //用於標記抓取偏移量，第一次導出應該將該字段留為空白，並在response_中返回下一個光標進行導出。在next_cursor中，將剩餘的訂單導出。

            }



            public class GetPendingBuyerInvoiceOrderListResponse : Core.Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    /// <summary>
                    /// Keep requesting with the returned next_cursor while this is true.
                    /// </summary>
                    public bool more { get; set; }
                    public string next_cursor { get; set; } //指示下一次導出的下一個光標的標記
                    public List<Order> order_list { get; set; }
                    public class Order
                    {
                        public string order_sn { get; set; } //訂單號
                    }
                }
            }
        }

        public class UploadInvoiceDoc
        {

            public class UploadInvoiceDocRequest : Core.Request
            {

                /// <summary>
                /// All three values are stored as given; nothing here checks the length, character
                /// or file type rules noted on the properties.
                /// </summary>
                public UploadInvoiceDocRequest(string order_sn, string file_type, string file)
                {
                    this.order_sn = order_sn;
                    this.file_type = file_type;
                    this.file = file;
                }
                public string order_sn { get; set; } //訂單號碼。必須少於20個字符，並且僅包含數字和字母字符。
                public string file_type { get; set; } //文件類型，僅支持PDF和HTML。
                public string file { get; set; } // 文件內容。
            }

            public class UploadInvoiceDocResponse : Core.Response
            {
            }
        }



        #region 
        /// <summary>
        /// Sent by name through ToString in CancelOrderRequest, so each member's spelling is the
        /// value that goes out.
        /// </summary>
        public enum EnumOrderCancelReason
        {
            OUT_OF_STOCK,
            CUSTOMER_REQUEST,
            UNDELIVERABLE_AREA,
            COD_NOT_SUPPORTED
        }


        /// <summary>
        /// 訂單狀態
        /// </summary>
        public enum EnumOrderStatus
        {
            /// <summary>
            /// GetOrderListRequest sends the member name from ToString, not the numeric value, so
            /// the order of these members does not affect what is sent.
            /// </summary>
            UNPAID, READY_TO_SHIP, PROCESSED, SHIPPED, COMPLETED, IN_CANCEL, CANCELLED, INVOICE_PENDING
        }
        #endregion
    }
}
