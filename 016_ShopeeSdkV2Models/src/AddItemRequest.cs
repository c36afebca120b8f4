/*
 * Holds the data for adding one item as public, settable properties and nested shape classes. The
 * constructor takes seven required values (price, description, name, normal stock, logistics list,
 * category id and image) and ten optional ones that default to null. It copies each argument into
 * the property of the same name without any check. The nested classes have no constructors, so
 * callers fill them with object initializers. Because they are nested in this request, they are
 * separate types from the like-named classes in AddItemResponse and in other operations.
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
            /// Derives from Request in ShopeeSdkV2.Core. Product and AddItem are partial, so this
            /// class and its reply are reached as Product.AddItem.AddItemRequest and
            /// Product.AddItem.AddItemResponse.
            /// </summary>
            public class AddItemRequest : Request
            {
                /// <summary>
                /// Parameter order differs from property order, and description_type and
                /// item_status are both strings, so pass optional values by name (for example
                /// weight: 1.5) to avoid binding one to the wrong slot. Nothing is validated, so a
                /// null logistic_info or image is stored as given.
                /// </summary>
                public AddItemRequest(
                    double original_price,
                    string description,
                    string item_name,
                    long normal_stock,
                    List<LogisticInfo> logistic_info,
                    long category_id,
                    Image image,
                    List<Attribute> attribute_list = null,
                    List<SellerStock> seller_stock = null,
                    TaxInfo tax_info = null,
                    ComplaintPolicy complaint_policy = null,
                    string description_type = null,
                    DescriptionInfo description_info = null,
                    double? weight = null,
                    string item_status = null,
                    Dimension dimension = null,
                    Brand brand = null
                )
                {
                    this.description = description;
                    this.item_name = item_name;
                    this.category_id = category_id;
                    this.brand = brand;
                    this.logistic_info = logistic_info;
                    // weight is nullable, so leaving it out stores null rather than 0.
                    this.weight = weight;
                    this.item_status = item_status;
                    this.image = image;
                    this.dimension = dimension;
                    this.normal_stock = normal_stock;
                    this.attribute_list = attribute_list;
                    this.original_price = original_price;
                    this.seller_stock = seller_stock;
                    this.tax_info = tax_info;
                    this.complaint_policy = complaint_policy;
                    this.description_type = description_type;
                    this.description_info = description_info;
                }

                public string description { get; set; }
                public string item_name { get; set; }
                public long category_id { get; set; }
                public Brand brand { get; set; }
                public List<LogisticInfo> logistic_info { get; set; }
                public double? weight { get; set; }
                public string item_status { get; set; }
                public Image image { get; set; }
                public Dimension dimension { get; set; }
                public long normal_stock { get; set; }
                public List<Attribute> attribute_list { get; set; }
                /// <summary>
                /// original_price is a double here, while AddItemResponse reports prices in
                /// PriceInfo as long values.
                /// </summary>
                public double original_price { get; set; }

                /// <summary>
                /// The five properties from here on come only from optional constructor parameters
                /// and stay null when those are omitted.
                /// </summary>
                public List<SellerStock> seller_stock { get; set; }
                public TaxInfo tax_info { get; set; }
                public ComplaintPolicy complaint_policy { get; set; }
                public string description_type { get; set; }
                public DescriptionInfo description_info { get; set; }

                /// <summary>
                /// An attribute id with its chosen values. Each AttributeValue carries a value id
                /// plus name and unit strings that may be left null.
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

                public class Brand
                {
                    public long brand_id { get; set; }
                    public string original_brand_name { get; set; }
                }

                /// <summary>
                /// exclude_entrepreneur_warranty is a string here but a bool in
                /// AddItemResponse.ComplaintPolicy, so it cannot be copied across directly.
                /// diff_state_cfop is a bool here but a string in TaxInfo below.
                /// </summary>
                public class ComplaintPolicy
                {
                    public string warranty_time { get; set; }
                    public string exclude_entrepreneur_warranty { get; set; }
                    public bool diff_state_cfop { get; set; }
                    public long complaint_address_id { get; set; }
                    public string additional_information { get; set; }
                }

                /// <summary>
                /// Entry to the description chain. DescriptionInfo holds an ExtendedDescription,
                /// which holds a list of Field, and each Field carries a field_type, a text and an
                /// ImageInfo with one image id.
                /// </summary>
                public class DescriptionInfo
                {
                    public ExtendedDescription extended_description { get; set; }
                }

                /// <summary>
                /// Package sizes are whole numbers held as long, listed here with height first.
                /// </summary>
                public class Dimension
                {
                    public long package_height { get; set; }
                    public long package_length { get; set; }
                    public long package_width { get; set; }
                }

                public class ExtendedDescription
                {
                    public List<Field> field_list { get; set; }
                }

                public class Field
                {
                    public string field_type { get; set; }
                    public string text { get; set; }
                    public ImageInfo image_info { get; set; }
                }

                /// <summary>
                /// Carries image ids only, with no URL list beside them as in the reply's Images
                /// class.
                /// </summary>
                public class Image
                {
                    public List<string> image_id_list { get; set; }
                }

                public class ImageInfo
                {
                    public string image_id { get; set; }
                }

                /// <summary>
                /// sizeid has no underscore here, unlike size_id in AddItemResponse and
                /// UpdateItemRequest. price is int? while shipping_fee is a double.
                /// </summary>
                public class LogisticInfo
                {
                    public long sizeid { get; set; }
                    public double shipping_fee { get; set; }
                    public bool enabled { get; set; }
                    public bool is_free { get; set; }
                    public long logistic_id { get; set; }
                    public int? price { get; set; }
                }

                public class SellerStock
                {
                    public long stock { get; set; }
                }

                /// <summary>
                /// All tax codes are strings, so a leading zero in a code survives.
                /// GetItemBaseInfoResponse holds the same names as long.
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
            }
        }
    }
}
