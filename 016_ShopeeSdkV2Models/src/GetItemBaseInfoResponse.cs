/*
 * Describes the base info reply for a batch of items. The response holds a list of Item entries,
 * each a broad record of one item. Nested classes cover attributes, brand, extended description,
 * package size, images, logistics, pre-order, prices, stock and tax. Stock comes in two shapes: a
 * list of per-type StockInfo rows and a StockInfoV2 object with a summary and per-location seller
 * stock. Several fields use other types than the request classes: weight is a string, and prices,
 * shipping fees and tax codes are long.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemBaseInfo
        {
            /// <summary>
            /// Derives from Response in ShopeeSdkV2.Core. The item list sits under response, not on
            /// this class.
            /// </summary>
            public class GetItemBaseInfoResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    /// <summary>
                    /// Nothing here ties the order of item_list to the comma-joined ids sent in
                    /// GetItemBaseInfoRequest, so match entries by item_id.
                    /// </summary>
                    public List<Item> item_list { get; set; }

                    public class Item
                    {
                        public long item_id { get; set; }
                        public long category_id { get; set; }
                        public string item_name { get; set; }
                        public string item_sku { get; set; }
                        /// <summary>
                        /// create_time and update_time are longs, the same type that
                        /// GetItemListRequest uses for update_time_from and update_time_to.
                        /// </summary>
                        public long create_time { get; set; }
                        public long update_time { get; set; }
                        public List<Attribute> attribute_list { get; set; }
                        /// <summary>
                        /// price_info is a list here, while AddItemResponse holds one PriceInfo
                        /// object.
                        /// </summary>
                        public List<PriceInfo> price_info { get; set; }
                        public List<StockInfo> stock_info { get; set; }
                        /// <summary>
                        /// stock_info_v2 is a second view of stock beside stock_info. The two are
                        /// separate members and nothing here keeps them in step.
                        /// </summary>
                        public StockInfoV2 stock_info_v2 { get; set; }
                        public Image image { get; set; }
                        /// <summary>
                        /// weight is a string here while the request classes take double?, so it
                        /// must be parsed before any numeric use.
                        /// </summary>
                        public string weight { get; set; }
                        public Dimension dimension { get; set; }
                        public List<LogisticInfo> logistic_info { get; set; }
                        public PreOrder pre_order { get; set; }
                        public string condition { get; set; }
                        public string size_chart { get; set; }
                        public string item_status { get; set; }
                        public bool has_model { get; set; }
                        /// <summary>
                        /// promotion_id is a long, the same type as _Promotion.promotion_id in
                        /// GetItemPromotionResponse.
                        /// </summary>
                        public long promotion_id { get; set; }
                        public Brand brand { get; set; }
                        public TaxInfo tax_info { get; set; }
                        public string description_type { get; set; }
                        public DescriptionInfo description_info { get; set; }

                        /// <summary>
                        /// Unlike AddItemRequest's Attribute, this one also carries
                        /// original_attribute_name and is_mandatory.
                        /// </summary>
                        public class Attribute
                        {
                            public long attribute_id { get; set; }
                            public string original_attribute_name { get; set; }
                            public bool is_mandatory { get; set; }
                            public List<AttributeValue> attribute_value_list { get; set; }

                            public class AttributeValue
                            {
                                public long value_id { get; set; }
                                public string original_value_name { get; set; }
                                public string value_unit { get; set; }
                            }
                        }

                        public class Brand
                        {
                            public long brand_id { get; set; }
                            public string original_brand_name { get; set; }
                        }


                        /// <summary>
                        /// ExtendedDescription, Field and ImageInfo nest inside each other, so the
                        /// innermost type is
                        /// Item.DescriptionInfo.ExtendedDescription.Field.ImageInfo.
                        /// </summary>
                        public class DescriptionInfo
                        {
                            public ExtendedDescription extended_description { get; set; }

                            public class ExtendedDescription
                            {
                                public List<Field> field_list { get; set; }

                                public class Field
                                {
                                    public string field_type { get; set; }
                                    public string text { get; set; }
                                    public ImageInfo image_info { get; set; }

                                    /// <summary>
                                    /// Carries image_url beside image_id, which UpdateItemRequest's
                                    /// ImageInfo does not.
                                    /// </summary>
                                    public class ImageInfo
                                    {
                                        public string image_id { get; set; }
                                        public string image_url { get; set; }
                                    }
                                }
                            }
                        }

                        public class Dimension
                        {
                            public long package_length { get; set; }
                            public long package_width { get; set; }
                            public long package_height { get; set; }
                        }

                        /// <summary>
                        /// URLs and ids come as two separate lists, and nothing here links their
                        /// positions.
                        /// </summary>
                        public class Image
                        {
                            public List<string> image_url_list { get; set; }
                            public List<string> image_id_list { get; set; }
                        }
                        

                        /// <summary>
                        /// shipping_fee is a long, while estimated_shipping_fee is double? so it
                        /// can be absent. logistic_name adds a name string beside the id.
                        /// </summary>
                        public class LogisticInfo
                        {
                            public long logistic_id { get; set; }
                            public string logistic_name { get; set; }
                            public bool enabled { get; set; }
                            public long shipping_fee { get; set; }
                            public bool is_free { get; set; }
                            public double? estimated_shipping_fee { get; set; }
                        }

                        public class PreOrder
                        {
                            public bool is_pre_order { get; set; }
                            public long days_to_ship { get; set; }
                        }

                        /// <summary>
                        /// Each price row has its own currency string; original_price and
                        /// current_price are longs.
                        /// </summary>
                        public class PriceInfo
                        {
                            public string currency { get; set; }
                            public long original_price { get; set; }
                            public long current_price { get; set; }
                        }

                        /// <summary>
                        /// Each row pairs a stock_type and a location id string with current,
                        /// normal and reserved counts.
                        /// </summary>
                        public class StockInfo
                        {
                            public long stock_type { get; set; }
                            public string stock_location_id { get; set; }
                            public long current_stock { get; set; }
                            public long normal_stock { get; set; }
                            public long reserved_stock { get; set; }
                        }

                        /// <summary>
                        /// The V2 view splits stock into summary totals and per-location
                        /// SellerStock rows.
                        /// </summary>
                        public class StockInfoV2
                        {
                            public SummaryInfo summary_info { get; set; }
                            public List<SellerStock> seller_stock { get; set; }

                            public class SummaryInfo
                            {
                                public long total_reserved_stock { get; set; }
                                public long total_available_stock { get; set; }
                            }

                            public class SellerStock
                            {
                                public string location_id { get; set; }
                                public long stock { get; set; }
                            }
                        }

                        /// <summary>
                        /// Tax codes are long here, whereas AddItemRequest and UpdateItemRequest
                        /// send them as strings. A code such as "0102" would read back as 102.
                        /// </summary>
                        public class TaxInfo
                        {
                            public long ncm { get; set; }
                            public long same_state_cfop { get; set; }
                            public long diff_state_cfop { get; set; }
                            public long csosn { get; set; }
                            public long origin { get; set; }
                        }
                    }
                }
            }
        }
    }
}
