/*
 * Request and response models for the bundle deal operations of the partner product API. Each
 * operation class (add, list, get, update, end, delete, and the item variants) holds a nested
 * Request deriving from Core.Request and a nested Response deriving from Core.Response. Requests
 * are filled through constructors and carry snake_case properties whose names serve directly as
 * field names, with no attributes. Responses are property bags whose response property wraps a
 * _Response payload. A typical flow creates a deal with AddBundleDeal, reads bundle_deal_id from
 * its reply, and passes that id to the item, get, update, end and delete requests.
 */
using Newtonsoft.Json;
using System.Collections.Generic;

namespace ShopeeSdkV2.Models
{
    /// <summary>
    /// Outer container with no members of its own, so each type is named by its full path, e.g.
    /// BundleDeal.AddBundleDeal.Request.
    /// </summary>
    public class BundleDeal
    {
        public class AddBundleDeal//新增商品捆綁優惠
        {
            /// <summary>
            /// Named values for Request.rule_type, which is itself a plain int: passing
            /// (int)EnumRuleType.DISCOUNT_VALUE sends 3. This enum is a separate type from
            /// UpdateBundleDeal.EnumRuleType, although the numbers match.
            /// </summary>
            public enum EnumRuleType
            {
                FIX_PRICE = 1,
                DISCOUNT_PERCENTAGE = 2,
                DISCOUNT_VALUE = 3
            }
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/add_bundle_deal</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Every parameter except additional_tiers is required and non-nullable. So
                /// fix_price, discount_value and discount_percentage must all be supplied whatever
                /// rule_type is, and callers fill the ones they do not use with a number such as 0.
                /// additional_tiers defaults to null.
                /// </summary>
                public Request(int rule_type, float discount_value, float fix_price, int discount_percentage, int min_amount, long start_time, long end_time, string name, int purchase_limit, AdditionalTiers additional_tiers = null)
                {
                    this.rule_type = rule_type;
                    this.discount_value = discount_value;
                    this.fix_price = fix_price;
                    this.discount_percentage = discount_percentage;
                    this.min_amount = min_amount;
                    this.start_time = start_time;
                    this.end_time = end_time;
                    this.name = name;
                    this.purchase_limit = purchase_limit;
                    this.additional_tiers = additional_tiers;
                }
                public int rule_type { get; set; }
                public float discount_value { get; set; }
                public float fix_price { get; set; }
                public int discount_percentage { get; set; }
                public int min_amount { get; set; }
                /// <summary>
                /// start_time and end_time are longs; Extension.ToTimeStamp turns a DateTime into
                /// whole Unix seconds of that same type.
                /// </summary>
                public long start_time { get; set; }
                public long end_time { get; set; }
                public string name { get; set; }
                public int purchase_limit { get; set; }
                /// <summary>
                /// A single tier object; it stays null when the constructor gets no tier.
                /// </summary>
                public AdditionalTiers additional_tiers { get; set; }
                public class AdditionalTiers
                {
                    /// <summary>
                    /// Only min_amount is required, and each rule value stays null unless passed.
                    /// For example, new AdditionalTiers(5, discount_percentage: 20) sets min_amount
                    /// 5 and discount_percentage 20, leaving fix_price and discount_value null.
                    /// </summary>
                    public AdditionalTiers(int min_amount, float? fix_price = null, float? discount_value = null, int? discount_percentage = null)
                    {
                        this.min_amount = min_amount;
                        this.fix_price = fix_price;
                        this.discount_value = discount_value;
                        this.discount_percentage = discount_percentage;
                    }

                    public int min_amount { get; set; }
                    public float? fix_price { get; set; }
                    public float? discount_value { get; set; }
                    public int? discount_percentage { get; set; }
                }
            }
            /// <summary>
            /// Reply model. The id of the new deal is read from response.bundle_deal_id, and it is
            /// the id that every later bundle deal request in this file takes.
            /// </summary>
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long bundle_deal_id { get; set; }
                }
            }
        }
        public class AddBundleDealItem//設定商品捆綁優惠商品
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/add_bundle_deal_item</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// item_list is stored as the given reference, so later changes to that list show
                /// in the request. A null list is accepted without a check.
                /// </summary>
                public Request(long bundle_deal_id, List<ItemList> item_list)
                {
                    this.bundle_deal_id = bundle_deal_id;
                    this.item_list = item_list;
                }
                public long bundle_deal_id { get; set; }
                public List<ItemList> item_list { get; set; }
                public class ItemList
                {
                    /// <summary>
                    /// status is a plain int with no enum here and is stored as given.
                    /// </summary>
                    public ItemList(long item_id, int status)
                    {
                        this.item_id = item_id;
                        this.status = status;
                    }
                    public long item_id { get; set; }
                    public int status { get; set; }
                }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                /// <summary>
                /// One entry for each item the reply reports as failed, carrying its id with the
                /// fail_error and fail_message strings.
                /// </summary>
                public class FailedList
                {
                    public long item_id { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                }
                public class _Response
                {
                    /// <summary>
                    /// failed_list and success_list split the submitted items by outcome.
                    /// </summary>
                    public List<FailedList> failed_list { get; set; }
                    public List<int> success_list { get; set; }
                }
            }
        }
        public class GetBundleDealList//取得商品捆綁優惠列表
        {

            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>API:GET /api/v2/product/get_bundle_deal_list</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// All three parameters are optional and default to null, so new Request() leaves
                /// paging and status unset. For example, new Request(page_size: 20, page_no: 2)
                /// leaves time_status null.
                /// </summary>
                public Request(int? page_size = null, int? time_status = null, int? page_no = null)
                {
                    this.page_size = page_size;
                    this.time_status = time_status;
                    this.page_no = page_no;
                }
                public int? page_size { get; set; }
                /// <summary>
                /// time_status takes the int values 1 through 4 of EnumTimeStatus; for example,
                /// (int?)EnumTimeStatus.進行中 gives 3.
                /// </summary>
                public int? time_status { get; set; }
                public int? page_no { get; set; }
            }

            /// <summary>
            /// Values for Request.time_status. The enum is declared beside Request and Response
            /// rather than inside Request, so it is named GetBundleDealList.EnumTimeStatus.
            /// </summary>
            public enum EnumTimeStatus
            {
                全部 = 1,
                即將推出 = 2,
                進行中 = 3,
                過期 = 4
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }

                /// <summary>
                /// Response-side tier. Its fields are non-nullable, so a field absent from the
                /// reply keeps the default 0 rather than null, unlike the request tiers.
                /// </summary>
                public class AdditionalTier
                {
                    public int min_amount { get; set; }

                    public float fix_price { get; set; }

                    public float discount_value { get; set; }

                    public int discount_percentage { get; set; }
                }

                /// <summary>
                /// One deal in the returned page; bundle_deal_rule holds its pricing rule and its
                /// list of extra tiers.
                /// </summary>
                public class BundleDealList
                {
                    public long bundle_deal_id { get; set; }

                    public string name { get; set; }

                    public long start_time { get; set; }

                    public long end_time { get; set; }

                    public BundleDealRule bundle_deal_rule { get; set; }

                    public int purchase_limit { get; set; }
                }

                public class BundleDealRule
                {
                    public int rule_type { get; set; }

                    public float discount_value { get; set; }

                    public float fix_price { get; set; }

                    public int discount_percentage { get; set; }

                    public int min_amount { get; set; }

                    /// <summary>
                    /// A list of the extra tiers. A missing field leaves it null, so check it
                    /// before iterating.
                    /// </summary>
                    public List<AdditionalTier> additional_tiers { get; set; }
                }

                public class _Response
                {
                    public List<BundleDealList> bundle_deal_list { get; set; }
                    /// <summary>
                    /// more is the flag to check before asking for the next page_no.
                    /// bundle_deal_list stays null when the reply omits it.
                    /// </summary>
                    public bool more { get; set; }
                }
            }
        }

        public class GetBundleDeal//取得商品捆綁優惠規則
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>API:GET /api/v2/product/get_bundle_deal</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Takes only a deal id, such as the one returned by AddBundleDeal or found in
                /// GetBundleDealList.
                /// </summary>
                public Request(long bundle_deal_id)
                {
                    this.bundle_deal_id = bundle_deal_id;
                }
                public long bundle_deal_id { get; set; }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                /// <summary>
                /// These AdditionalTiers and BundleDealRule types belong to this Response. They are
                /// distinct from the request types and from those in GetBundleDealList, even where
                /// field names match, so values have to be copied field by field between them.
                /// </summary>
                public class AdditionalTiers
                {
                    public int min_amount { get; set; }

                    public float fix_price { get; set; }

                    public float discount_value { get; set; }

                    public int discount_percentage { get; set; }
                }
                public class BundleDealRule
                {
                    public int rule_type { get; set; }

                    public int discount_value { get; set; }

                    public float fix_price { get; set; }

                    public float discount_percentage { get; set; }

                    public int min_amount { get; set; }

                    /// <summary>
                    /// A single object; it stays null if the reply carries no tier data.
                    /// </summary>
                    public AdditionalTiers additional_tiers { get; set; }
                }

                /// <summary>
                /// Flat payload for one deal, with the same fields as a GetBundleDealList entry but
                /// no wrapping list.
                /// </summary>
                public class _Response
                {
                    public long bundle_deal_id { get; set; }

                    public string name { get; set; }

                    public long start_time { get; set; }

                    public long end_time { get; set; }

                    public BundleDealRule bundle_deal_rule { get; set; }

                    public int purchase_limit { get; set; }
                }
            }
        }
        public class GetBundleDealItem//取得商品捆綁優惠商品
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>API:GET /api/v2/product/get_bundle_deal_item</para>
            /// </summary>
            public class Request : Core.Request
            {
                public Request(long bundle_deal_id)
                {
                    this.bundle_deal_id = bundle_deal_id;
                }
                public long bundle_deal_id { get; set; }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                /// <summary>
                /// status comes back as a plain int, the same shape that the add and update item
                /// requests send.
                /// </summary>
                public class ItemList
                {
                    public long item_id { get; set; }
                    public int status { get; set; }
                }

                public class _Response
                {
                    public List<ItemList> item_list { get; set; }
                    /// <summary>
                    /// total_count is a separate field, read from the reply rather than computed
                    /// from the length of item_list.
                    /// </summary>
                    public int total_count { get; set; }
                }
            }
        }
        public class UpdateBundleDeal//編輯商品捆綁優惠規則
        {
            /// <summary>
            /// Separate from AddBundleDeal.EnumRuleType but with the same numbers 1 to 3; cast to
            /// int? for Request.rule_type.
            /// </summary>
            public enum EnumRuleType
            {
                FIX_PRICE = 1,
                DISCOUNT_PERCENTAGE = 2,
                DISCOUNT_VALUE = 3
            }
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/update_bundle_deal</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Only bundle_deal_id is required, and every other parameter defaults to null, so
                /// a partial edit names just the fields to change. For example, new Request(id,
                /// name: "x", purchase_limit: 2) leaves the rule, the times and the tiers null.
                /// </summary>
                public Request(long bundle_deal_id,  int? rule_type = null, float? discount_value = null, float? fix_price = null, int? discount_percentage = null, int? min_amount = null, long? start_time = null, long? end_time = null, string name = null, int? purchase_limit = null,AdditionalTiers additional_tiers = null)
                {
                    this.bundle_deal_id = bundle_deal_id;
                    this.rule_type = rule_type;
                    this.discount_value = discount_value;
                    this.fix_price = fix_price;
                    this.discount_percentage = discount_percentage;
                    this.min_amount = min_amount;
                    this.start_time = start_time;
                    this.end_time = end_time;
                    this.name = name;
                    this.purchase_limit = purchase_limit;
                    this.additional_tiers = additional_tiers;
                }
                public long bundle_deal_id { get; set; }
                public int? rule_type { get; set; }
                public float? discount_value { get; set; }
                public float? fix_price { get; set; }
                public int? discount_percentage { get; set; }
                public int? min_amount { get; set; }
                public long? start_time { get; set; }
                public long? end_time { get; set; }
                public string name { get; set; }
                public int? purchase_limit { get; set; }
                /// <summary>
                /// Resolves to the AdditionalTiers nested in this Request, not the type of the same
                /// name in Response.
                /// </summary>
                public AdditionalTiers additional_tiers { get; set; }
                /// <summary>
                /// Same shape as the request tier of AddBundleDeal but a different type, so an
                /// instance built for one cannot be passed to the other.
                /// </summary>
                public class AdditionalTiers
                {
                    public AdditionalTiers(int min_amount, float? fix_price = null, float? discount_value = null, int? discount_percentage = null)
                    {
                        this.min_amount = min_amount;
                        this.fix_price = fix_price;
                        this.discount_value = discount_value;
                        this.discount_percentage = discount_percentage;
                    }

                    public int min_amount { get; set; }
                    public float? fix_price { get; set; }
                    public float? discount_value { get; set; }
                    public int? discount_percentage { get; set; }
                }
            }
            /// <summary>
            /// Returns the deal after the edit, in the same shape as the reply of GetBundleDeal but
            /// with its own nested types.
            /// </summary>
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                public class AdditionalTiers
                {
                    public int min_amount { get; set; }

                    public float fix_price { get; set; }

                    public float discount_value { get; set; }

                    public int discount_percentage { get; set; }
                }
                public class BundleDealRule
                {
                    public int rule_type { get; set; }

                    public int discount_value { get; set; }

                    public float fix_price { get; set; }

                    public float discount_percentage { get; set; }

                    public int min_amount { get; set; }

                    public AdditionalTiers additional_tiers { get; set; }
                }

                public class _Response
                {
                    public long bundle_deal_id { get; set; }

                    public string name { get; set; }

                    public long start_time { get; set; }

                    public long end_time { get; set; }

                    public BundleDealRule bundle_deal_rule { get; set; }

                    public int purchase_limit { get; set; }
                }
            }
        }
        public class UpdateBundleDealItem//編輯商品捆綁優惠商品
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/update_bundle_deal_item</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Same shape as AddBundleDealItem.Request, but its ItemList is a distinct nested
                /// type, so lists built for one cannot be reused for the other.
                /// </summary>
                public Request(long bundle_deal_id, List<ItemList> item_list)
                {
                    this.bundle_deal_id = bundle_deal_id;
                    this.item_list = item_list;
                }
                public long bundle_deal_id { get; set; }
                public List<ItemList> item_list { get; set; }
                public class ItemList
                {
                    public ItemList(long item_id, int status)
                    {
                        this.item_id = item_id;
                        this.status = status;
                    }
                    public long item_id { get; set; }
                    public int status { get; set; }
                }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                /// <summary>
                /// Per-item outcome as in AddBundleDealItem: each failed item is listed with its
                /// fail_error and fail_message.
                /// </summary>
                public class FailedList
                {
                    public long item_id { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                }
                public class _Response
                {
                    public List<FailedList> failed_list { get; set; }
                    public List<int> success_list { get; set; }
                }
            }
        }
        public class EndBundleDeal//終止商品捆綁優惠
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/end_bundle_deal</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Only the deal id is sent, and the reply carries that id back in
                /// response.bundle_deal_id.
                /// </summary>
                public Request(long bundle_deal_id)
                {
                    this.bundle_deal_id = bundle_deal_id;
                }
                public long bundle_deal_id { get; set; }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long bundle_deal_id { get; set; }
                }
            }
        }
        public class DeleteBundleDeal//刪除商品捆綁優惠
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/delete_bundle_deal</para>
            /// </summary>
            public class Request : Core.Request
            {
                /// <summary>
                /// Same single-id request shape as EndBundleDeal, but the types are separate, so
                /// neither Request can stand in for the other.
                /// </summary>
                public Request(long bundle_deal_id)
                {
                    this.bundle_deal_id = bundle_deal_id;
                }
                public long bundle_deal_id { get; set; }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long bundle_deal_id { get; set; }
                }
            }
        }
        public class DeleteBundleDealItem//從商品捆綁優惠中刪除商品
        {
            /// <summary>
            /// <para>Domain:https://partner.shopeemobile.com</para>
            /// <para>POST /api/v2/product/delete_bundle_deal_item</para>
            /// </summary>
            public class Request : Core.Request
            {
                public Request(long bundle_deal_id, List<ItemList> item_list)
                {
                    this.bundle_deal_id = bundle_deal_id;
                    this.item_list = item_list;
                }
                public long bundle_deal_id { get; set; }
                public List<ItemList> item_list { get; set; }
                public class ItemList
                {
                    /// <summary>
                    /// Items are identified by id alone; unlike the add and update item lists, this
                    /// one has no status.
                    /// </summary>
                    public ItemList(long item_id)
                    {
                        this.item_id = item_id;
                    }
                    public long item_id { get; set; }
                }
            }
            public class Response : Core.Response
            {
                public _Response response { get; set; }
                public class FailedList
                {
                    public long item_id { get; set; }
                    public string fail_error { get; set; }
                    public string fail_message { get; set; }
                }

                public class _Response
                {
                    /// <summary>
                    /// Outcome is split the same way as in the add and update item replies.
                    /// </summary>
                    public List<FailedList> failed_list { get; set; }
                    public List<int> success_list { get; set; }
                }
            }
        }
    }
}
