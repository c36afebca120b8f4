/*
 * Defines the request and response shapes for a set of logistics operations: reading shipping
 * options, arranging shipment, creating and downloading shipping documents, tracking parcels, and
 * managing addresses and channels. Each operation is an outer class holding a Request subclass and
 * a Response subclass. The Request constructor copies required and optional arguments into
 * properties, and the Response subclass nests the reply structure. The types have no behaviour
 * beyond constructors and share no state. Values read from one response, such as address_id,
 * pickup_time_id, branch_id or a document type string, have the same names and types as fields in
 * later requests, so callers can copy them across. Most requests identify a parcel by order_sn
 * plus an optional package_number.
 */
using RestSharp;
using ShopeeSdkV2.Core;
using System;
using System.Collections.Generic;

namespace ShopeeSdkV2.Models
{
    /// <summary>
    /// Serves only as a container. Every operation type is nested here, so a caller writes
    /// Logistics.ShipOrder.ShipOrderRequest. Same-named inner types in different operations, such
    /// as Order, _Response or _Dropoff, are distinct types and cannot be passed in place of one
    /// another.
    /// </summary>
    public class Logistics
    {
        /// <summary>
        /// Only DownloadShippingDocumentRequest uses this enum, turning the chosen member into its
        /// name with ToString(). Renaming a member therefore changes the text the request carries:
        /// THERMAL_AIR_WAYBILL becomes the string "THERMAL_AIR_WAYBILL". CreateShippingDocument and
        /// GetShippingDocumentResult take the type as a plain string instead.
        /// </summary>
        public enum EnumShippingDocumentType
        {
            // 普通空运运单模板
            NORMAL_AIR_WAYBILL,
            // 热敏空运运单
            THERMAL_AIR_WAYBILL,
            // 普通空运运单
            NORMAL_JOB_AIR_WAYBILL,
            // 热敏空运运单
            THERMAL_JOB_AIR_WAYBILL
        }

        #region 获取运送参数
        /// <summary>
        /// Reads the shipping choices for one order. Its response supplies the ids that ShipOrder
        /// and UpdateShippingOrder take.
        /// </summary>
        public class GetShippingParameter
        {
            public class GetShippingParameterRequest : Request
            {
                /// <summary>
                /// order_sn is the only input. Unlike most requests in this set, no package_number
                /// is carried.
                /// </summary>
                public GetShippingParameterRequest(string order_sn)
                {
                    this.order_sn = order_sn;
                }
                public string order_sn { get; set; }
            }
            public class GetShippingParameterResponse:Response
            {
                /// <summary>
                /// The reply body sits one level down under response. All three members of
                /// _Response are reference types and stay null until filled.
                /// </summary>
                public _Response response { get; set; }
                public class _Response 
                {
                    /// <summary>
                    /// Holds separate string lists for dropoff and pickup. They are plain strings,
                    /// not typed values, so nothing here checks them against the fields of
                    /// ShipOrderRequest._Pickup or _Dropoff.
                    /// </summary>
                    public InfoNeeded info_needed { get; set; }
                    public _Dropoff dropoff { get; set; }
                    public _Pickup pickup { get; set; }
                    public class _Dropoff
                    {
                        /// <summary>
                        /// Each Branch.branch_id is an Int64, the same type taken by
                        /// BatchShipOrderRequest.Dropoff.branch_id and, as a nullable, by
                        /// ShipOrderRequest._Dropoff.branch_id.
                        /// </summary>
                        public List<Branch> branch_list { get; set; }
                        public class Branch
                        {
                            public Int64 branch_id { get; set; }
                            public string region { get; set; }
                            public string state { get; set; }
                            public string city { get; set; }
                            public string address { get; set; }
                            public string zipcode { get; set; }
                            public string district { get; set; }
                            public string town { get; set; }
                        }
                        /// <summary>
                        /// Slug.slug is a string, like ShipOrderRequest._Dropoff.slug, so a chosen
                        /// entry can be passed across unchanged. slug_name is a separate string
                        /// beside it.
                        /// </summary>
                        public List<Slug> slug_list { get; set; }
                        public class Slug
                        {
                            public string slug { get; set; }
                            public string slug_name { get; set; }
                        }
                    }
                    public class InfoNeeded
                    {
                        public List<string> dropoff { get; set; }
                        public List<string> pickup { get; set; }
                    }
                    public class _Pickup
                    {
                        /// <summary>
                        /// Each pickup Address carries its own time_slot_list, so a pickup_time_id
                        /// belongs to one particular address_id. ShipOrderRequest._Pickup and
                        /// UpdateShippingOrderRequest.Pickup both take that pair together.
                        /// </summary>
                        public List<Address> address_list { get; set; }
                        public class Address
                        {
                            public Int64 address_id { get; set; }
                            public string region { get; set; }
                            public string state { get; set; }
                            public string city { get; set; }
                            public string district { get; set; }
                            public string town { get; set; }
                            public string address { get; set; }
                            public string zipcode { get; set; }
                            public List<string> address_flag { get; set; }
                            public List<TimeSlot> time_slot_list { get; set; }
                            public class TimeSlot
                            {
                                /// <summary>
                                /// date is an Int64 and time_text a string. The model keeps both
                                /// forms of the slot side by side and does no conversion between
                                /// them.
                                /// </summary>
                                public Int64 date { get; set; }
                                public string time_text { get; set; }
                                /// <summary>
                                /// pickup_time_id is a string even though address_id is numeric,
                                /// and the ship requests take it as a string too.
                                /// </summary>
                                public string pickup_time_id { get; set; }
                            }
                        }
                    }
                }
            }
        }
        #endregion
        #region 获取运单号
        /// <summary>
        /// Fetches the tracking number for one order, optionally narrowed to one package.
        /// </summary>
        public class GetTrackingNumber
        {
            public class GetTrackingNumberRequest : Request
            {
                /// <summary>
                /// package_number and response_optional_fields default to null, so
                /// GetTrackingNumberRequest("X") sets only order_sn. response_optional_fields is a
                /// single string, not a list.
                /// </summary>
                public GetTrackingNumberRequest(string order_sn, string package_number = null,string response_optional_fields=null)
                {
                    this.order_sn = order_sn;
                    this.package_number = package_number;
                    this.response_optional_fields= response_optional_fields;
                }
                public string order_sn { get; set; }
                public string package_number { get; set; }
                public string response_optional_fields { get; set; }
            }
            public class GetTrackingNumberResponse:Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// tracking_number and first_mile_tracking_number are independent strings.
                    /// Either may stay null when the reply does not fill it.
                    /// </summary>
                    public string tracking_number { get; set; }
                    public string first_mile_tracking_number { get; set; }
                }
            }
        }
        #endregion
        #region 安排物流订单
        /// <summary>
        /// Arranges shipment of one order by pickup, dropoff or a non-integrated tracking number.
        /// </summary>
        public class ShipOrder
        {
            public class ShipOrderRequest : Request
            {
                /// <summary>
                /// Only order_sn is required. pickup, dropoff and non_integrated each default to
                /// null, and the constructor does not check how many are set, so
                /// ShipOrderRequest("X") builds a request with none of them. The branch is chosen
                /// by which argument is passed, for example ShipOrderRequest("X", pickup: new
                /// _Pickup(12, "t1", null)).
                /// </summary>
                public ShipOrderRequest(string order_sn, string package_number = null,_Pickup pickup=null,_Dropoff dropoff= null, NonIntegrated non_integrated=null)
                {
                    this.order_sn = order_sn;
                    this.package_number = package_number;
                    this.pickup = pickup;
                    this.dropoff = dropoff;
                    this.non_integrated = non_integrated;
                }
                public string order_sn { get; set; }
                public string package_number { get; set; }
                public _Pickup pickup { get; set; }
                public _Dropoff dropoff { get; set; }
                public NonIntegrated non_integrated { get; set; }
                /// <summary>
                /// Takes all three values positionally with no defaults. address_id is a
                /// non-nullable Int64, so it always carries a number, while tracking_number may be
                /// passed as null.
                /// </summary>
                public class _Pickup
                {
                    public _Pickup(Int64 address_id,string pickup_time_id,string tracking_number)
                    {
                        this.address_id = address_id;
                        this.pickup_time_id = pickup_time_id;
                        this.tracking_number = tracking_number;
                    }
                    public Int64 address_id { get; set; }
                    public string pickup_time_id { get; set; }
                    public string tracking_number { get; set; }
                }
                /// <summary>
                /// Unlike _Pickup, every argument defaults to null and branch_id is Int64?. So new
                /// _Dropoff() sets nothing, and a missing branch stays null instead of becoming 0.
                /// </summary>
                public class _Dropoff
                {
                    public _Dropoff(Int64? branch_id=null, string sender_real_name = null, string tracking_number = null, string slug = null)
                    {
                        this.branch_id = branch_id;
                        this.sender_real_name = sender_real_name;
                        this.tracking_number = tracking_number;
                        this.slug = slug;
                    }
                    public Int64? branch_id { get; set; }
                    public string sender_real_name { get; set; }
                    public string tracking_number { get; set; }
                    public string slug { get; set; }
                }
                /// <summary>
                /// Wraps only a caller-supplied tracking_number, with no pickup or branch data.
                /// </summary>
                public class NonIntegrated
                {
                    public NonIntegrated(string tracking_number)
                    {
                        this.tracking_number = tracking_number;
                    }
                    public string tracking_number { get; set; }
                }
            }
            /// <summary>
            /// Declares no members of its own. Only what the base Response type defines is
            /// available from this reply.
            /// </summary>
            public class ShipOrderResponse : Response
            {

            }
        }
        #endregion
        #region 设置发货方式
        /// <summary>
        /// Changes the pickup arrangement of an order after it is set.
        /// </summary>
        public class UpdateShippingOrder
        {
            public class UpdateShippingOrderRequest : Request
            {
                /// <summary>
                /// Unlike ShipOrderRequest, pickup is a required argument placed before the
                /// optional package_number. There is no dropoff or non-integrated variant here.
                /// </summary>
                public UpdateShippingOrderRequest(string order_sn, Pickup pickup, string package_number = null)
                {
                    this.pickup = pickup;
                    this.order_sn = order_sn;
                    this.package_number = package_number;
                }
                public string order_sn { get; set; }
                public string package_number { get; set; }
                public Pickup pickup { get; set; }
                /// <summary>
                /// Holds the same address_id and pickup_time_id pair as ShipOrderRequest._Pickup
                /// but without tracking_number. The two are separate types, so one cannot be passed
                /// for the other.
                /// </summary>
                public class Pickup 
                {
                    public Pickup(Int64 address_id, string pickup_time_id)
                    {
                        this.address_id = address_id;
                        this.pickup_time_id = pickup_time_id;
                    }
                    public Int64 address_id { get; set; }
                    public string pickup_time_id { get; set; }
                }

            }
            /// <summary>
            /// Declares no members; the base Response alone describes the reply.
            /// </summary>
            public class UpdateShippingOrderResponse : Response
            {

            }
        }
        #endregion
        #region 获取运单参数

        /// <summary>
        /// Batch query over order_list for the document types each parcel may use.
        /// </summary>
        public class GetShippingDocumentParameter
        {
            public class GetShippingDocumentParameterOrderRequest : Request
            {
                /// <summary>
                /// The list is stored by reference, not copied, so later changes the caller makes
                /// to it show up in the request.
                /// </summary>
                public GetShippingDocumentParameterOrderRequest(List<Order> order_list)
                {
                    this.order_list = order_list;
                }
                public List<Order> order_list { get; set; }
                public class Order
                {
                    public Order(string order_sn,string package_number=null)
                    {
                        this.order_sn = order_sn;
                        this.package_number = package_number;
                    }
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
            public class GetShippingDocumentParameterResponse : Response
            {
                public _Response response { get; set; }
                /// <summary>
                /// warning sits beside response, not inside it. A reply can therefore carry
                /// per-order results and a separate list of order_sn/package_number pairs at the
                /// same time.
                /// </summary>
                public List<Warning> warning { get; set; }
                public class _Response
                {
                    public List <ResultList> result_list { get; set; }
                }
                /// <summary>
                /// Suggested and selectable types sit in one flat class alongside fail_error and
                /// fail_message, with nothing marking which are filled.
                /// suggest_shipping_document_type is a string, so it can go directly into
                /// CreateShippingDocumentRequest.Order.shipping_document_type.
                /// </summary>
                public class ResultList
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string suggest_shipping_document_type { get; set; }
                    public List<string> selectable_shipping_document_type { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                } 
                public class Warning
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
        }
        #endregion
        #region 创建运单
        /// <summary>
        /// Starts creation of shipping documents for a batch of parcels.
        /// </summary>
        public class CreateShippingDocument
        {
            public class CreateShippingDocumentRequest : Request
            {
                public CreateShippingDocumentRequest(List<Order> order_list)
                {
                    this.order_list = order_list;
                }
                public List<Order> order_list { get; set; }
                public class Order
                {
                    /// <summary>
                    /// Parameters run order_sn, package_number, tracking_number,
                    /// shipping_document_type, so positional calls must keep that order. For
                    /// example, Order("X", null, "T1") sets tracking_number to T1 and leaves the
                    /// type null. shipping_document_type is a raw string, so no enum name check
                    /// happens here.
                    /// </summary>
                    public Order(string order_sn, string package_number= null, string tracking_number= null, string shipping_document_type= null)
                    {
                        this.order_sn = order_sn;
                        this.tracking_number = tracking_number;
                        this.shipping_document_type = shipping_document_type;
                        this.package_number = package_number;
                    }
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string tracking_number { get; set; }
                    public string shipping_document_type { get; set; }
                }
            }
            public class CreateShippingDocumentResponse:Response
            {
                public _Response response { get; set; }
                public List<_Warning> warning { get; set; }
                public class _Response 
                {
                    public List<ResultList> result_list { get; set; }
                }
                /// <summary>
                /// Entries here carry only identifiers and failure fields. Unlike the parameter
                /// query, there are no document type fields.
                /// </summary>
                public class ResultList
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                }
                public class _Warning 
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
        }
        #endregion
        #region 获取创建运单结果
        /// <summary>
        /// Queries the outcome of earlier document creation for a batch of parcels.
        /// </summary>
        public class GetShippingDocumentResult
        {
            public class GetShippingDocumentResultRequest : Request
            {
                public GetShippingDocumentResultRequest(List<Order> order_list)
                {
                    this.order_list = order_list;
                }
                public List<Order> order_list { get; set; }
                public class Order
                {
                    /// <summary>
                    /// shipping_document_type is optional and a raw string, like the one passed to
                    /// CreateShippingDocumentRequest.Order.
                    /// </summary>
                    public Order(string order_sn,string package_number=null,string shipping_document_type=null)
                    {
                        this.order_sn = order_sn;
                        this.package_number = package_number;
                        this.shipping_document_type = shipping_document_type;
                    }
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string shipping_document_type { get; set; }
                }
            }
            public class GetShippingDocumentResultResponse : Response
            {
                public List<_Warning> warning { get; set; }
                public _Response response { get; set; }
                public class _Response 
                {
                    public List<Result> result_list { get; set; }
                }
                /// <summary>
                /// status is a free string, and fail_error and fail_message sit beside it. The
                /// model does not tie them together, so a caller reads all three.
                /// </summary>
                public class Result 
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string status { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                }
                public class _Warning
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
        }

        #endregion
        #region 下载运单
        /// <summary>
        /// Requests the document file for a batch of parcels.
        /// </summary>
        public class DownloadShippingDocument
        {
            public class DownloadShippingDocumentRequest : Request
            {
                /// <summary>
                /// One document type applies to every order in order_list, not one per order.
                /// </summary>
                public DownloadShippingDocumentRequest(List<Order> order_list, EnumShippingDocumentType? shipping_document_type=null)
                {
                    // Checking for null first keeps the property null, because ToString() on a
                    // Nullable with no value gives an empty string. Otherwise ToString() gives the
                    // member name: NORMAL_AIR_WAYBILL becomes "NORMAL_AIR_WAYBILL". The property
                    // is a plain string, so setting it after construction bypasses the enum
                    // entirely.
                    this.shipping_document_type = shipping_document_type==null?null:shipping_document_type.ToString();
                    this.order_list = order_list;
                }
                public string shipping_document_type { get; set; }
                public List<Order> order_list { get; set; }
                public class Order
                {
                    public Order(string order_sn, string package_number = null)
                    {
                        this.order_sn = order_sn;
                        this.package_number = package_number;
                    }
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
            /// <summary>
            /// Declares no fields. Anything the reply holds beyond the base Response is not
            /// captured by this type.
            /// </summary>
            public class DownloadShippingDocumentResponse : Response
            {

            }
        }
        #endregion 

        #region 获取运单详情
        /// <summary>
        /// Reads label details for one order, optionally one package.
        /// </summary>
        public class GetShippingDocumentInfo
        {
            public class GetShippingDocumentInfoRequest : Request
            {
                public GetShippingDocumentInfoRequest(string order_sn, string package_number = null)
                {
                    this.order_sn = order_sn;
                    this.package_number = package_number;
                }
                public string order_sn { get; set; }
                public string package_number { get; set; }
            }
            public class GetShippingDocumentInfoResponse : Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// A single object, not a list, for the one parcel named in the request.
                    /// </summary>
                    public ShippingDocumentInfo shipping_document_info { get; set; }
                    public class ShippingDocumentInfo
                    {
                        public Int64 logistics_channel_id { get; set; }
                        public string shipping_carrier { get; set; }
                        public string tracking_number { get; set; }
                        public string zone { get; set; }
                        /// <summary>
                        /// The address arrives split into parts, with full_address as a separate
                        /// field. The model does not build either form from the other.
                        /// </summary>
                        public RecipientAddress recipient_address { get; set; }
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
                        /// <summary>
                        /// cod and goods_to_declare are plain bool, so they start as false and only
                        /// become true when set.
                        /// </summary>
                        public bool cod { get; set; }
                        /// <summary>
                        /// Recipient and sender sort codes each come as three separate string
                        /// fields, not lists. Each tier may be null on its own.
                        /// </summary>
                        public RecipientSortCode recipient_sort_code { get; set; }
                        public class RecipientSortCode 
                        {
                            public string first_recipient_sort_code { get; set; }
                            public string second_recipient_sort_code { get; set; }
                            public string third_recipient_sort_code { get; set; }
                        }
                        public SenderSortCode sender_sort_code { get; set; }
                        public class SenderSortCode
                        {
                            public string first_sender_sort_code { get; set; }
                            public string second_sender_sort_code { get; set; }
                            public string third_sender_sort_code { get; set; }
                        }
                        public string service_code { get; set; }
                        public string first_mile_name { get; set; }
                        public string last_mile_name { get; set; }
                        public bool goods_to_declare { get; set; }
                        public string lane_code { get; set; }
                        public string warehouse_address { get; set; }
                        public string warehouse_id { get; set; }
                        public string shopee_tracking_number { get; set; }
                        /// <summary>
                        /// last_mile_tracking_number is kept apart from the tracking_number above,
                        /// and the model enforces no relation between them.
                        /// </summary>
                        public string last_mile_tracking_number { get; set; }
                    }
                }
            }
        }

        #endregion
        #region  获取物流追踪号
        /// <summary>
        /// Reads the tracking history of one parcel.
        /// </summary>
        public class GetTrackingInfo
        {
            public class GetTrackingInfoRequest : Request
            {
                public GetTrackingInfoRequest(string order_sn,string package_number=null)
                {
                    this.order_sn = order_sn;
                    this.package_number = package_number;
                }
                public string order_sn { get; set; }
                public string package_number { get; set; }
            }
            public class GetTrackingInfoResponse : Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                    public string logistics_status { get; set; }
                    /// <summary>
                    /// Each TrackingInfo entry carries its own logistics_status and update_time,
                    /// next to the overall logistics_status above. The list keeps whatever order it
                    /// is filled in.
                    /// </summary>
                    public List<TrackingInfo> tracking_info { get; set; }
                    public class TrackingInfo
                    {
                        public long update_time { get; set; }
                        public string description { get; set; }
                        public string logistics_status { get; set; }
                    }
                }
            }
        }
        #endregion
        #region 获取发货地址列表
        public class GetAddressList
        {
            /// <summary>
            /// Has no members, so only what the base Request type holds is sent.
            /// </summary>
            public class GetAddressListRequest:Request { }
            public class GetAddressListResponse:Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// A plain Boolean, not nullable, so it starts as false when no value is set.
                    /// </summary>
                    public Boolean show_pickup_address { get; set; }
                    public List<Address> address_list { get; set; }
                    public class Address
                    {
                        /// <summary>
                        /// address_id is the same Int64 that DeleteAddressRequest and
                        /// SetAddressConfigRequest.AddressTypeConfig take.
                        /// </summary>
                        public Int64 address_id { get; set; }
                        public string region { get; set; }
                        public string state { get; set; }
                        public string city { get; set; }
                        public string address { get; set; }
                        public string zipcode { get; set; }
                        public string district { get; set; }
                        public string town { get; set; }
                        /// <summary>
                        /// address_type is a list of strings, the same shape
                        /// SetAddressConfigRequest.AddressTypeConfig sends back.
                        /// </summary>
                        public List<string> address_type { get; set; }
                    }
                }
            }
        }
        #endregion
        #region 设置——发货地址
        public class SetAddressConfig
        {
            public class SetAddressConfigRequest:Request
            {
                /// <summary>
                /// Both arguments default to null, and show_pick_up_address is bool?, so a request
                /// can leave the flag unset instead of sending false. SetAddressConfigRequest(true)
                /// changes only the flag and leaves address_type_config null.
                /// </summary>
                public SetAddressConfigRequest(bool? show_pick_up_address=null,AddressTypeConfig address_type_config=null)
                {
                    this.show_pick_up_address = show_pick_up_address;
                    this.address_type_config = address_type_config;
                }
                public bool? show_pick_up_address { get; set; }
                public AddressTypeConfig address_type_config { get; set; }
                public class AddressTypeConfig
                {
                    /// <summary>
                    /// address_id is Int64? and both arguments are optional, so new
                    /// AddressTypeConfig() leaves both null rather than sending id 0.
                    /// </summary>
                    public AddressTypeConfig(Int64? address_id=null,List<string> address_type=null)
                    {
                        this.address_id = address_id;
                        this.address_type = address_type;
                    }
                    public Int64? address_id { get; set; }
                    public List<string> address_type { get; set; }
                }
            }
            public class SetAddressConfigResponse:Response { }
        }
        #endregion

        #region 删除发货地址
        public class DeleteAddress
        {
            public class DeleteAddressRequest : Request
            {
                /// <summary>
                /// address_id is required and non-nullable, so the request always carries an id.
                /// </summary>
                public DeleteAddressRequest(Int64 address_id)
                {
                    this.address_id = address_id;
                }
                public Int64 address_id { get; set; }
            }
            public class DeleteAddressResponse : Response { }
        }
        #endregion

        #region 物流渠道
        /// <summary>
        /// Lists the logistics channels with their limits and flags.
        /// </summary>
        public class GetChannelList
        {
            public class GetChannelListRequest:Request { }
            public class GetChannelListResponse:Response
            {
                public _Response response { get; set; }
                public class _Response 
                {
                    public List<LogisticsChannelList> logistics_channel_list { get; set; }
                    public class LogisticsChannelList
                    {
                        public Int64 logistics_channel_id { get; set; }
                        public string logistics_channel_name { get; set; }
                        public Boolean cod_enabled { get; set; }
                        public Boolean enabled { get; set; }
                        public string fee_type { get; set; }
                        /// <summary>
                        /// Elements are typed as Object, so their shape is not modelled and callers
                        /// must inspect each element themselves.
                        /// </summary>
                        public List<Object> size_list { get; set; }
                        /// <summary>
                        /// WeightLimit and VolumeLimit are declared on GetChannelListResponse, not
                        /// inside LogisticsChannelList. The simple names resolve through the
                        /// enclosing class, so code outside must qualify them as
                        /// GetChannelListResponse.WeightLimit and
                        /// GetChannelListResponse.VolumeLimit.
                        /// </summary>
                        public WeightLimit weight_limit { get; set; }
                        public VolumeLimit volume_limit { get; set; }
                        public ItemMaxDimension item_max_dimension { get; set; }
                        /// <summary>
                        /// Sizes are whole Int64 numbers, with the unit given separately as a
                        /// string. dimension_sum is its own field, not computed from height, width
                        /// and length.
                        /// </summary>
                        public class ItemMaxDimension
                        {
                            public Int64 height { get; set; }
                            public Int64 width { get; set; }
                            public Int64 length { get; set; }
                            public string unit { get; set; }
                            public Int64 dimension_sum { get; set; }
                        }
                        public Boolean preferred { get; set; }
                        public Boolean force_enable { get; set; }
                        public Int64 mask_channel_id { get; set; }
                        public string logistics_description { get; set; }
                    }
                }
                public class VolumeLimit
                {
                    public Int64 item_max_volume { get; set; }
                    public Int64 item_min_volume { get; set; }
                }
                public class WeightLimit
                {
                    public Int64 item_max_weight { get; set; }
                    public double item_min_weight { get; set; }
                }
            }
        }
        #endregion
         
        #region 更新物流选项
        /// <summary>
        /// Changes the settings of one logistics channel.
        /// </summary>
        public class UpdateChannel 
        { 
            public class UpdateChannelRequest:Request
            {
                /// <summary>
                /// Only logistics_channel_id is required. enabled, preferred and cod_enabled are
                /// bool? and stay null, which is distinct from false. For example,
                /// UpdateChannelRequest(8000, enabled: false) sets enabled to false and leaves the
                /// other two null.
                /// </summary>
                public UpdateChannelRequest(Int64 logistics_channel_id,bool? enabled=null,bool? preferred=null, bool? cod_enabled=null)
                {
                    this.logistics_channel_id = logistics_channel_id;
                    this.enabled = enabled;
                    this.preferred = preferred;
                    this.cod_enabled = cod_enabled;
                }
                public Int64 logistics_channel_id { get; set; }
                public bool? enabled { get; set; }
                public bool? preferred { get; set; }
                public bool? cod_enabled { get; set; }
            }
            public class UpdateChannelResponse : Response
            {
                public _Response response { get; set; }
                public class _Response 
                {
                    /// <summary>
                    /// The reply's flags are plain Boolean, unlike the bool? request fields, so
                    /// each always has a value.
                    /// </summary>
                    public Int64 shop_id { get; set; }
                    public Boolean enabled { get; set; }
                    public Boolean preferred { get; set; }
                    public Boolean cod_enabled { get; set; }
                    public Int64 logistics_channel_id { get; set; }
                    public Boolean is_multi_warehouse { get; set; }
                    /// <summary>
                    /// Inside _Response the name UpdateChannel resolves to the nested class
                    /// declared just below, not to the outer Logistics.UpdateChannel, because the
                    /// innermost declaration wins name lookup.
                    /// </summary>
                    public List<UpdateChannel> update_channels { get; set; }
                    public class UpdateChannel
                    {
                        public Int64 channel_id { get; set; }
                        public string channel_display_name { get; set; }
                        /// <summary>
                        /// Each channel lists its own unsupported warehouses, given as id and name
                        /// pairs.
                        /// </summary>
                        public List<UnsupportWarehouse> unsupport_warehouse { get; set; }
                        public class UnsupportWarehouse
                        {
                            public Int64 warehouse_id { get; set; }
                            public string warehouse_name { get; set; }
                        }
                    }
                }
            }
        }
        #endregion

        #region 批量安排物流订单
        /// <summary>
        /// Arranges shipment for several orders in one request.
        /// </summary>
        public class BatchShipOrder
        {
            public class BatchShipOrderRequest : Request
            {
                /// <summary>
                /// One optional Dropoff covers the whole order_list rather than one per order.
                /// Passing null leaves dropoff null.
                /// </summary>
                public BatchShipOrderRequest(List<Order> order_list,Dropoff dropoff=null)
                {
                    this.order_list = order_list;
                    this.dropoff = dropoff;
                }
                public List<Order> order_list { get; set; }
                public Dropoff dropoff { get; set; }
                public class Dropoff
                {
                    /// <summary>
                    /// All three values are required. branch_id is a non-nullable Int64 here,
                    /// unlike ShipOrderRequest._Dropoff, and the tracking field is named
                    /// tracking_no rather than tracking_number.
                    /// </summary>
                    public Dropoff(string tracking_no, Int64 branch_id, string sender_real_name)
                    {
                        this.tracking_no = tracking_no;
                        this.branch_id = branch_id;
                        this.sender_real_name = sender_real_name;
                    }
                    public string tracking_no { get; set; }
                    public Int64 branch_id { get; set; }
                    public string sender_real_name { get; set; }
                }
                public class Order
                {
                    public Order(string order_sn,string package_number=null)
                    {
                        this.order_sn = order_sn;
                        this.package_number = package_number;
                    }
                    public string order_sn { get; set; }
                    public string package_number { get; set; }
                }
            }
            public class BatchShipOrderResponse : Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public List<Result> result_list { get; set; }
                }
                /// <summary>
                /// Each result carries only order_sn, so a package_number sent in the request is
                /// not matched back by this type.
                /// </summary>
                public class Result
                {
                    public string order_sn { get; set; }
                }
            }
        }

        #endregion

    }
}
