/*
 * Groups the request and response data shapes for logistics calls as nested classes inside
 * Logistics. Each request derives from Request and each response from Response, both from
 * ShopeeSDK.Core. Apart from two constructors that preset defaults, the types hold only data, and
 * nothing here sends or receives them. Some response values match request fields by name and type:
 * GetLogisticInfoResponse lists address_id, pickup_time_id, branch_id and slug, which
 * InitRequest.Pickup and InitRequest.Dropoff take, and GetParameterForInitResponse has arrays
 * named like InitRequest's pickup, dropoff and non_integrated. Short names such as Logistics,
 * Pickup and Dropoff are reused, so the same simple name means different types depending on where
 * it is written.
 */
namespace ShopeeSDK.Models
{
    using System.Collections.Generic;
    using ShopeeSDK.Core;

	/// <summary>
	/// Logistics serves only as a container, since every member is a nested class, so callers name
	/// types as Logistics.InitRequest and so on.
	/// </summary>
	public class Logistics
	{
        /// <summary>
        /// Declares no members of its own, so an instance carries only what Request defines.
        /// </summary>
        public class GetLogisticsRequest : Request
		{
		}

        /// <summary>
        /// Both identifiers are plain strings with no defaults, so any that the caller does not set
        /// stay null.
        /// </summary>
        public class GetOrderLogisticsRequest : Request
        {
            public string ordersn { get; set; }

            public string forder_id { get; set; }
        }

        public class GetLogisticsMessageRequest : Request
        {
            public string ordersn { get; set; }

            public string tracking_number { get; set; }

            public string forder_id { get; set; }
        }

        public class GetLogisticInfoRequest : Request
        {
            public string ordersn { get; set; }
        }

        public class GetAirwayBillRequest : Request
        {
            /// <summary>
            /// Presets is_batch to false, so a new request holds false rather than null; because
            /// the property is bool?, a caller can still assign null afterwards.
            /// </summary>
            public GetAirwayBillRequest()
            {
                this.is_batch = false;
            }

            /// <summary>
            /// No constructor fills ordersn_list, so it stays null until assigned, unlike
            /// Extinfo.job_ordersn_list.
            /// </summary>
            public List<string> ordersn_list { get; set; }

            public bool? is_batch { get; set; }

            /// <summary>
            /// extinfo stays null until the caller creates one; only the list inside Extinfo is
            /// built by a constructor.
            /// </summary>
            public Extinfo extinfo { get; set; }

            public class Extinfo
            {
                /// <summary>
                /// Starts job_ordersn_list as an empty list, so items can be added right after new
                /// Extinfo() with no null check.
                /// </summary>
                public Extinfo()
                {
                    this.job_ordersn_list = new List<string>();
                }

                public List<string> job_ordersn_list { get; set; }
            }
        }

        public class InitRequest : Request
        {
            public string ordersn { get; set; }

            /// <summary>
            /// pickup, dropoff and non_integrated all start null, and the class sets no rule about
            /// which of them, or how many, get filled.
            /// </summary>
            public Pickup pickup { get; set; }

            public Dropoff dropoff { get; set; }

            public NonIntegrated non_integrated { get; set; }

            public string forder_id { get; set; }

            public class Pickup
            {
                /// <summary>
                /// address_id is long?, so leaving it null is distinct from sending 0;
                /// GetLogisticInfoResponse.Pickup.Address offers the same address_id, as a plain
                /// long, next to pickup_time_id.
                /// </summary>
                public long? address_id { get; set; }

                public string pickup_time_id { get; set; }
            }

            public class Dropoff
            {
                /// <summary>
                /// branch_id is long? like address_id, and it and slug share names with
                /// Branch.branch_id and Slug.slug in GetLogisticInfoResponse.Dropoff.
                /// </summary>
                public long? branch_id { get; set; }

                public string sender_real_name { get; set; }

                public string tracking_no { get; set; }

                public string slug { get; set; }
            }

            public class NonIntegrated
            {
                public string tracking_no { get; set; }
            }
        }

        public class GetParameterForInitRequest : Request
        {
            public string ordersn { get; set; }
        }

        #region Response

        public class GetLogisticsResponse : Response
        {
            /// <summary>
            /// Inside GetLogisticsResponse, the simple name Logistics binds to the nested class
            /// below, which hides the outer Logistics, so this is a list of
            /// GetLogisticsResponse.Logistics.
            /// </summary>
            public List<Logistics> logistics { get; set; }

            public class Logistics
            {
                /// <summary>
                /// logistic_id, has_cod and enabled are value types, so when never set they read 0
                /// and false, indistinguishable from a real zero or false.
                /// </summary>
                public long logistic_id { get; set; }

                public string logistic_name { get; set; }

                public bool has_cod { get; set; }

                public bool enabled { get; set; }

                public string fee_type { get; set; }

                /// <summary>
                /// Size, WeightLimits and ItemMaxDimension are siblings of the nested Logistics
                /// class, which reaches them by simple name through the enclosing
                /// GetLogisticsResponse.
                /// </summary>
                public List<Size> sizes { get; set; }

                public WeightLimits weight_limits { get; set; }

                public ItemMaxDimension item_max_dimension { get; set; }
            }

            public class Size
            {
                public long size_id { get; set; }

                public string name { get; set; }

                /// <summary>
                /// default_price is an int, so it can hold no fractional amount.
                /// </summary>
                public int default_price { get; set; }
            }

            public class WeightLimits
            {
                public float item_max_weight { get; set; }

                public float item_min_weight { get; set; }
            }

            public class ItemMaxDimension
            {
                public float height { get; set; }

                public float width { get; set; }

                public float length { get; set; }

                /// <summary>
                /// The three dimensions are floats, and their unit is kept as separate text;
                /// nothing here converts between units.
                /// </summary>
                public string unit { get; set; }
            }
        }

        public class GetOrderLogisticsResponse : Response
        {
            /// <summary>
            /// The same name hiding applies here: this is a single
            /// GetOrderLogisticsResponse.Logistics, not a list, and it is a different class from
            /// the one in GetLogisticsResponse.
            /// </summary>
            public Logistics logistics { get; set; }

            public class Logistics
            {
                public string shipping_carrier { get; set; }

                public long logistic_id { get; set; }

                public string service_code { get; set; }

                public string first_mile_name { get; set; }

                public string last_mile_name { get; set; }

                public bool goods_to_declare { get; set; }

                public string tracking_no { get; set; }

                public string zone { get; set; }

                public string lane_code { get; set; }

                public string warehouse_address { get; set; }

                public long warehouse_id { get; set; }

                /// <summary>
                /// recipient_address, recipient_sort_code, sender_sort_code and
                /// third_party_logistic_info are class-typed, so each stays null unless a value is
                /// assigned.
                /// </summary>
                public RecipientAddress recipient_address { get; set; }

                public bool cod { get; set; }

                public RecipientSortCode recipient_sort_code { get; set; }

                public SenderSortCode sender_sort_code { get; set; }

                public ThirdPartyLogisticInfo third_party_logistic_info { get; set; }
            }

            public class RecipientAddress
            {
                public string name { get; set; }

                public string phone { get; set; }

                public string town { get; set; }

                public string district { get; set; }

                public string city { get; set; }

                public string state { get; set; }

                public string country { get; set; }

                public string zipcode { get; set; }

                public string full_address { get; set; }
            }

            public class RecipientSortCode
            {
                public string first_recipient_sort_code { get; set; }

                public string second_recipient_sort_code { get; set; }

                public string third_recipient_sort_code { get; set; }
            }

            public class SenderSortCode
            {
                public string first_sender_sort_code { get; set; }

                public string second_sender_sort_code { get; set; }

                public string third_sender_sort_code { get; set; }
            }

            public class ThirdPartyLogisticInfo
            {
                /// <summary>
                /// Every field here is a string, including purchase_time and return_time, so no
                /// date or number parsing happens in this type.
                /// </summary>
                public string service_description { get; set; }

                public string barcode { get; set; }

                public string purchase_time { get; set; }

                public string return_time { get; set; }

                public string manufacturers_name { get; set; }

                public string manufacturers_website { get; set; }

                public string recipient_area { get; set; }

                public string route_step { get; set; }

                public string suda5_code { get; set; }

                public string large_logistics_id { get; set; }

                public string parent_id { get; set; }

                public string return_cycle { get; set; }

                public string return_mode { get; set; }

                public string prompt { get; set; }

                public string order_no { get; set; }

                public string qrcode { get; set; }

                public string ec_supplier_name { get; set; }

                public string ec_bar_code16 { get; set; }

                public string equipment_id { get; set; }

                public string eshop_id { get; set; }

                public string ec_bar_code9 { get; set; }
            }
        }

        public class GetLogisticsMessageResponse : Response
        {
            public string tracking_number { get; set; }

            public List<TrackingInfo> tracking_info { get; set; }

            public string logistics_status { get; set; }

            public string ordersn { get; set; }

            public string forder_id { get; set; }

            public class TrackingInfo
            {
                /// <summary>
                /// ctime is an int, and no conversion is applied to it here.
                /// </summary>
                public int ctime { get; set; }

                public string description { get; set; }

                public string status { get; set; }
            }
        }

        public class GetLogisticInfoResponse : Response
        {
            public Pickup pickup { get; set; }

            public Dropoff dropoff { get; set; }

            public InfoNeeded info_needed { get; set; }

            public class InfoNeeded
            {
                /// <summary>
                /// Each array lists names as text; being arrays, they have a fixed length once
                /// assigned.
                /// </summary>
                public string[] pickup { get; set; }

                public string[] dropoff { get; set; }

                public string[] dropoffnon_integrated { get; set; }
            }

            public class Dropoff
            {
                /// <summary>
                /// Branches and slugs come as two independent lists, and nothing in this type links
                /// an entry in one to an entry in the other.
                /// </summary>
                public List<Branch> branch_list { get; set; }

                public List<Slug> slug_list { get; set; }

                public class Branch
                {
                    public long branch_id { get; set; }

                    public string country { get; set; }

                    public string state { get; set; }

                    public string city { get; set; }

                    public string address { get; set; }

                    public string zipcode { get; set; }

                    public string district { get; set; }

                    public string town { get; set; }
                }

                public class Slug
                {
                    public string slug { get; set; }

                    public string slug_name { get; set; }
                }
            }

            public class Pickup
            {
                public List<Address> address_list { get; set; }

                public class Address
                {
                    /// <summary>
                    /// address_id here is a non-nullable long, so an absent value reads 0, while
                    /// InitRequest.Pickup.address_id is long? and can be left null.
                    /// </summary>
                    public long address_id { get; set; }

                    public string country { get; set; }

                    public string state { get; set; }

                    public string city { get; set; }

                    public string address { get; set; }

                    public string zipcode { get; set; }

                    public string district { get; set; }

                    public string town { get; set; }

                    /// <summary>
                    /// time_slot_list is typed object, so whatever value is assigned is kept with
                    /// no fixed shape, and reading it takes a runtime type check or cast.
                    /// </summary>
                    public object time_slot_list { get; set; }

                    public string pickup_time_id { get; set; }

                    public string date { get; set; }

                    public string time_text { get; set; }

                    public string address_flag { get; set; }
                }
            }
        }

        public class GetAirwayBillResponse : Response
        {
            public Result result { get; set; }

            public class Result
            {
                /// <summary>
                /// Result can carry per-order bills, per-order errors and a batch result side by
                /// side, and nothing here enforces which ones are filled.
                /// </summary>
                public int total_count { get; set; }

                public List<AirwayBill> airway_bills { get; set; }

                /// <summary>
                /// Errors here are typed as List&lt;Error&gt;, each tied to an ordersn, whereas
                /// BatchResult.errors is a bare object.
                /// </summary>
                public List<Error> errors { get; set; }

                public BatchResult batch_result { get; set; }

                public class AirwayBill
                {
                    public string ordersn { get; set; }

                    public string airway_bill { get; set; }
                }

                public class Error
                {
                    public string ordersn { get; set; }

                    public string error_code { get; set; }

                    public string error_description { get; set; }
                }

                public class BatchResult
                {
                    public int total_count { get; set; }

                    /// <summary>
                    /// Batch bills are plain strings with no ordersn beside them, unlike
                    /// AirwayBill, so they cannot be matched to orders from this type alone.
                    /// </summary>
                    public List<string> airway_bills { get; set; }

                    public object errors { get; set; }
                }
            }
        }

        public class InitResponse : Response
        {
            /// <summary>
            /// The only field of its own is tracking_number, a string that stays null if never set.
            /// </summary>
            public string tracking_number { get; set; }
        }

        public class GetParameterForInitResponse : Response
        {
            /// <summary>
            /// The three arrays share names with InitRequest's pickup, dropoff and non_integrated
            /// members.
            /// </summary>
            public string[] pickup { get; set; }

            public string[] dropoff { get; set; }

            public string[] non_integrated { get; set; }
        }

        #endregion
    }
}
