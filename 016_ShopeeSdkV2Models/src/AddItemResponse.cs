/*
 * Gives the shape of the reply to adding an item. A response property wraps the created item's
 * data, and tax and complaint policy blocks sit at the top level beside it. All members are plain
 * settable properties with no constructors or logic. Nested types share names with
 * AddItemRequest's but are distinct classes, and several fields use other types, such as long
 * prices and a long weight instead of double.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class AddItem
        {
            /// <summary>
            /// Derives from Response in ShopeeSdkV2.Core. Item data sits under response, while
            /// tax_info and complaint_policy sit beside it rather than inside _Response.
            /// </summary>
            public class AddItemResponse : Response
            {
                public _Response response { get; set; }
                public TaxInfo tax_info { get; set; }
                public ComplaintPolicy complaint_policy { get; set; }

                /// <summary>
                /// _Response carries the item as created, including item_id. Later calls such as
                /// DeleteItemRequest and GetModelListRequest take that id as a long.
                /// </summary>
                public class _Response
                {
                    public long item_id { get; set; }
                    public long category_id { get; set; }
                    public string item_name { get; set; }
                    public string description { get; set; }
                    public List<Attribute> attributes { get; set; }
                    /// <summary>
                    /// Prices come back in a single PriceInfo object as long values, both original
                    /// and current.
                    /// </summary>
                    public PriceInfo price_info { get; set; }
                    /// <summary>
                    /// StockInfo is a single object here, whereas GetItemBaseInfoResponse holds a
                    /// list of stock rows.
                    /// </summary>
                    public StockInfo stock_info { get; set; }
                    public List<SellerStock> seller_stock { get; set; }
                    public Images images { get; set; }
                    /// <summary>
                    /// weight is a long here, while the request takes double?.
                    /// </summary>
                    public long weight { get; set; }
                    public Dimension dimension { get; set; }
                    public List<LogisticInfo> logistic_info { get; set; }
                    public PreOrder pre_order { get; set; }
                    public string condition { get; set; }
                    public string item_status { get; set; }
                    public Brand brand { get; set; }
                    public DescriptionInfo description_info { get; set; }
                    public string description_type { get; set; }

                    public class DescriptionInfo
                    {
                        public ExtendedDescription extended_description { get; set; }
                    }

                    public class Dimension
                    {
                        public long package_length { get; set; }
                        public long package_width { get; set; }
                        public long package_height { get; set; }
                    }

                    public class ExtendedDescription
                    {
                        public List<FieldList> field_list { get; set; }

                        public class FieldList
                        {
                            public string field_type { get; set; }
                            public string text { get; set; }
                            public ImageInfo image_info { get; set; }
                        }
                    }

                    /// <summary>
                    /// Adds image_url beside image_id, which the request's ImageInfo does not have.
                    /// </summary>
                    public class ImageInfo
                    {
                        public string image_id { get; set; }
                        public string image_url { get; set; }
                    }

                    /// <summary>
                    /// Two separate lists, one of URLs and one of ids. Nothing here ties an entry
                    /// in one to the same position in the other.
                    /// </summary>
                    public class Images
                    {
                        public List<string> image_url_list { get; set; }
                        public List<string> image_id_list { get; set; }
                    }

                    /// <summary>
                    /// shipping_fee is a long and size_id has an underscore, unlike the request's
                    /// double shipping_fee and sizeid.
                    /// </summary>
                    public class LogisticInfo
                    {
                        public long logistic_id { get; set; }
                        public bool enabled { get; set; }
                        public long shipping_fee { get; set; }
                        public long size_id { get; set; }
                        public bool is_free { get; set; }
                    }

                    public class PreOrder
                    {
                        public bool is_pre_order { get; set; }
                        public long days_to_ship { get; set; }
                    }

                    public class PriceInfo
                    {
                        public long original_price { get; set; }
                        public long current_price { get; set; }
                    }

                    public class Brand
                    {
                        public long brand_id { get; set; }
                        public string original_brand_name { get; set; }
                    }

                    public class Attribute
                    {
                        public long attribute_id { get; set; }
                        public List<AttributeValueList> attribute_value_list { get; set; }

                        public class AttributeValueList
                        {
                            public long value_id { get; set; }
                            public string original_value_name { get; set; }
                            public string value_unit { get; set; }
                        }
                    }

                    public class SellerStock
                    {
                        public long stock { get; set; }
                    }

                    public class StockInfo
                    {
                        public long stock_type { get; set; }
                        public long normal_stock { get; set; }
                        public long current_stock { get; set; }
                    }
                }

                /// <summary>
                /// This TaxInfo has only invoice_option and vat_rate, both strings. It shares no
                /// member with AddItemRequest.TaxInfo.
                /// </summary>
                public class TaxInfo
                {
                    public string invoice_option { get; set; }
                    public string vat_rate { get; set; }
                }

                /// <summary>
                /// exclude_entrepreneur_warranty is a bool here, and there is no diff_state_cfop
                /// member, unlike the request's class.
                /// </summary>
                public class ComplaintPolicy
                {
                    public string warranty_time { get; set; }
                    public bool exclude_entrepreneur_warranty { get; set; }
                    public long complaint_address_id { get; set; }
                    public string additional_information { get; set; }
                }
            }
        }
    }
}
