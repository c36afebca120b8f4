/*
 * Describes the reply to an item update with the item's fields directly on this class. Most
 * replies in this namespace wrap their data in a response property instead. Nested types share
 * names with UpdateItemRequest's, some prefixed with an underscore, and have no constructors. All
 * numeric and bool fields are non-nullable, so one never set on an instance reads as 0 or false.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateItem
        {
            public class UpdateItemResponse : Response
            {
                public string description { get; set; }
                public List<Attribute> attribute_list { get; set; }
                public string item_sku { get; set; }
                public string condition { get; set; }
                public PreOrder pre_order { get; set; }
                public string item_name { get; set; }
                /// <summary>
                /// category_id is a plain long here, while the request holds long?, so an unset
                /// value reads as 0.
                /// </summary>
                public long category_id { get; set; }
                public long item_id { get; set; }
                public List<LogisticInfo> logistic_info { get; set; }
                /// <summary>
                /// weight is a plain double here, while the request sends double?.
                /// </summary>
                public double weight { get; set; }
                /// <summary>
                /// Types with a leading underscore (_Wholesale, _Image, _Dimension, _Brand) are
                /// still distinct from the request's Wholesale, Image, Dimension and Brand, which
                /// have constructors.
                /// </summary>
                public List<_Wholesale> wholesale { get; set; }
                public string item_status { get; set; }
                public _Image image { get; set; }
                public _Dimension dimension { get; set; }
                public _Brand brand { get; set; }
                public TaxInfo tax_info { get; set; }
                public ComplaintPolicy complaint_policy { get; set; }
                public string description_type { get; set; }
                public DescriptionInfo description_info { get; set; }


                /// <summary>
                /// Unlike the request's AttributeValue, this one includes value_unit.
                /// </summary>
                public class Attribute
                {
                    public long attribute_id { get; set; }
                    public List<AttributeValue> attribute_value_list { get; set; }

                    public class AttributeValue
                    {
                        public long value_id { get; set; }
                        public string original_value_name { get; set; }
                        public string value_unit { get; set; }
                    }
                }

                /// <summary>
                /// brand_id is a plain long here but long? in the request's Brand.
                /// </summary>
                public class _Brand
                {
                    public long brand_id { get; set; }
                    public string original_brand_name { get; set; }
                }

                /// <summary>
                /// diff_state_cfop and complaint_address_id are non-nullable here, unlike the
                /// request's bool? and long?.
                /// </summary>
                public class ComplaintPolicy
                {
                    public string warranty_time { get; set; }
                    public string exclude_entrepreneur_warranty { get; set; }
                    public bool diff_state_cfop { get; set; }
                    public long complaint_address_id { get; set; }
                    public string additional_information { get; set; }
                }

                public class DescriptionInfo
                {
                    public ExtendedDescription extended_description { get; set; }
                    
                    /// <summary>
                    /// ExtendedDescription, Field and ImageInfo nest inside DescriptionInfo as in
                    /// the request, but with no constructors.
                    /// </summary>
                    public class ExtendedDescription
                    {
                        public List<Field> field_list { get; set; }

                        public class Field
                        {
                            public string field_type { get; set; }
                            public string text { get; set; }
                            public ImageInfo image_info { get; set; }

                            public class ImageInfo
                            {
                                public string image_id { get; set; }
                            }
                        }
                    }
                }

                /// <summary>
                /// _Dimension keeps the request's order: length, height, width.
                /// </summary>
                public class _Dimension
                {
                    public long package_length { get; set; }
                    public long package_height { get; set; }
                    public long package_width { get; set; }
                }

                public class _Image
                {
                    public List<string> image_id_list { get; set; }
                }

                /// <summary>
                /// All LogisticInfo fields are non-nullable here, while the request's shipping_fee,
                /// size_id and is_free are nullable.
                /// </summary>
                public class LogisticInfo
                {
                    public bool enabled { get; set; }
                    public double shipping_fee { get; set; }
                    public long size_id { get; set; }
                    public long logistic_id { get; set; }
                    public bool is_free { get; set; }
                }

                public class PreOrder
                {
                    public bool is_pre_order { get; set; }
                    public long days_to_ship { get; set; }
                }

                /// <summary>
                /// Tax codes stay strings, matching the request's TaxInfo.
                /// </summary>
                public class TaxInfo
                {
                    public string ncm { get; set; }
                    public string same_state_cfop { get; set; }
                    public string diff_state_cfop { get; set; }
                    public string csosn { get; set; }
                    public string origin { get; set; }
                    public string cest { get; set; }
                    public string measure_unit { get; set; }
                }

                /// <summary>
                /// _Wholesale keeps max_count before min_count, as the request's constructor does.
                /// </summary>
                public class _Wholesale
                {
                    public long max_count { get; set; }
                    public double unit_price { get; set; }
                    public long min_count { get; set; }
                }
            }
        }
    }
}
