/*
 * Builds the data for changing an existing item. item_id is required and every other constructor
 * parameter defaults to null, so a caller sets only the fields to change and the rest stay null.
 * Most nested classes have constructors, unlike those in AddItemRequest, and several make all
 * their arguments optional. They are separate types from the like-named classes in AddItemRequest
 * and UpdateItemResponse, so values read from a reply must be copied field by field. Nothing here
 * checks ranges or lengths, and GetItemLimitResponse gives bounds a caller can check first.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateItem
        {
            /// <summary>
            /// Derives from Request in ShopeeSdkV2.Core and is reached as
            /// Product.UpdateItem.UpdateItemRequest.
            /// </summary>
            public class UpdateItemRequest : Request
            {
                /// <summary>
                /// There are twenty optional parameters, and seven of them are strings:
                /// description, item_name, item_sku, item_status, condition, video_upload_id and
                /// description_type. Positional calls are easy to misalign, so pass them by name,
                /// for example new UpdateItemRequest(42, item_name: name).
                /// </summary>
                public UpdateItemRequest(
                    long item_id, 
                    string description = null, 
                    double? weight = null, 
                    PreOrder pre_order = null, 
                    string item_name = null, 
                    List<Attribute> attribute_list = null,
                    Image image = null, 
                    string item_sku = null, 
                    string item_status = null, 
                    List<LogisticInfo> logistic_info = null,
                    List<Wholesale> wholesale = null, 
                    int? category_id = null, 
                    Dimension dimension = null, 
                    string condition = null, 
                    string video_upload_id = null,
                    Brand brand = null, 
                    long? item_dangerous = null, 
                    TaxInfo tax_info = null, 
                    ComplaintPolicy complaint_policy = null,
                    DescriptionInfo description_info = null, 
                    string description_type = null
                )
                {
                    this.description = description;
                    this.attribute_list = attribute_list;
                    this.item_sku = item_sku;
                    this.condition = condition;
                    this.pre_order = pre_order;
                    this.item_name = item_name;
                    // category_id arrives as int? and is stored as long?. A null stays null and a
                    // value widens, for example 100017 becomes 100017L. Ids beyond int range can
                    // only be set through the property.
                    this.category_id = category_id == null ? (long?)null : (long)category_id;
                    this.item_id = item_id;
                    this.logistic_info = logistic_info;
                    this.weight = weight;
                    this.wholesale = wholesale;
                    this.item_status = item_status;
                    this.image = image;
                    this.dimension = dimension;
                    this.brand = brand;
                    this.tax_info = tax_info;
                    this.complaint_policy = complaint_policy;
                    this.description_type = description_type;
                    this.description_info = description_info;
                    this.video_upload_id = video_upload_id;
                    this.item_dangerous = item_dangerous;
                }

                /// <summary>
                /// All properties are public and settable, so any field can still be changed or
                /// cleared after construction.
                /// </summary>
                public string description { get; set; }
                public List<Attribute> attribute_list { get; set; }
                public string item_sku { get; set; }
                public string condition { get; set; }
                public PreOrder pre_order { get; set; }
                public string item_name { get; set; }
                public long? category_id { get; set; }
                /// <summary>
                /// item_id is the only non-nullable top-level value, so it always holds a number, 0
                /// if never set.
                /// </summary>
                public long item_id { get; set; }
                public List<LogisticInfo> logistic_info { get; set; }
                public double? weight { get; set; }
                /// <summary>
                /// wholesale is a list built from Wholesale constructors; no ordering or overlap
                /// check is made on its entries.
                /// </summary>
                public List<Wholesale> wholesale { get; set; }
                public string item_status { get; set; }
                public Image image { get; set; }
                public Dimension dimension { get; set; }
                public Brand brand { get; set; }
                public TaxInfo tax_info { get; set; }
                public ComplaintPolicy complaint_policy { get; set; }
                public string description_type { get; set; }
                public DescriptionInfo description_info { get; set; }
                /// <summary>
                /// video_upload_id is a string with no counterpart in AddItemRequest.
                /// </summary>
                public string video_upload_id { get; set; }
                /// <summary>
                /// item_dangerous is a nullable long, not a bool.
                /// </summary>
                public long? item_dangerous { get; set; }

                /// <summary>
                /// Attribute needs an id; its value list defaults to null.
                /// </summary>
                public class Attribute
                {
                    public Attribute(long attribute_id, List<AttributeValue> attribute_value_list = null)        
                    {
                        this.attribute_id = attribute_id;
                        this.attribute_value_list = attribute_value_list;
                    }

                    public long attribute_id { get; set; }
                    public List<AttributeValue> attribute_value_list { get; set; }

                    public class AttributeValue
                    {
                        /// <summary>
                        /// AttributeValue needs a value id, and original_value_name defaults to
                        /// null. There is no value_unit member here, unlike the reply's
                        /// AttributeValue.
                        /// </summary>
                        public AttributeValue(long value_id, string original_value_name=null)
                        {
                            this.value_id = value_id;
                            this.original_value_name = original_value_name;
                        }

                        public long value_id { get; set; }
                        public string original_value_name { get; set; }

                    }
                }

                public class Brand
                {
                    /// <summary>
                    /// Both members are optional and nullable, so new Brand() gives an object with
                    /// no id and no name. brand_id is long? here but long in
                    /// UpdateItemResponse._Brand.
                    /// </summary>
                    public Brand(long? brand_id = null, string original_brand_name = null)
                    {
                        this.brand_id = brand_id;
                        this.original_brand_name = original_brand_name;
                    }

                    public long? brand_id { get; set; }

                    public string original_brand_name { get; set; }
                }

                public class ComplaintPolicy
                {
                    /// <summary>
                    /// Every argument is optional, so only the given parts of the policy are set.
                    /// diff_state_cfop is bool? here, while TaxInfo.diff_state_cfop is a string.
                    /// </summary>
                    public ComplaintPolicy(string warranty_time = null, string exclude_entrepreneur_warranty = null, bool? diff_state_cfop = null, long? complaint_address_id = null, string additional_information = null)
                    {
                        this.warranty_time = warranty_time;
                        this.exclude_entrepreneur_warranty = exclude_entrepreneur_warranty;
                        this.diff_state_cfop = diff_state_cfop;
                        this.complaint_address_id = complaint_address_id;
                        this.additional_information = additional_information;
                    }
                    
                    public string warranty_time { get; set; }
                    public string exclude_entrepreneur_warranty { get; set; }
                    public bool? diff_state_cfop { get; set; }
                    public long? complaint_address_id { get; set; }
                    public string additional_information { get; set; }
                }

                /// <summary>
                /// DescriptionInfo, ExtendedDescription and Field take all their arguments as
                /// optional, so a description is built inside out, for example new
                /// DescriptionInfo(new DescriptionInfo.ExtendedDescription(fields)) where fields
                /// holds new Field(field_type: t, text: s) entries.
                /// </summary>
                public class DescriptionInfo
                {
                    public DescriptionInfo(ExtendedDescription extended_description = null)
                    {
                        this.extended_description = extended_description;
                    }

                    public ExtendedDescription extended_description { get; set; }

                    public class ExtendedDescription
                    {
                        public ExtendedDescription(List<Field> field_list = null)
                        {
                            this.field_list = field_list;
                        }

                        public List<Field> field_list { get; set; }

                        public class Field
                        {
                            public Field(string field_type = null, string text = null, ImageInfo image_info = null)
                            {
                                this.field_type = field_type;
                                this.text = text;
                                this.image_info = image_info;
                            }

                            public string field_type { get; set; }
                            public string text { get; set; }
                            public ImageInfo image_info { get; set; }

                            /// <summary>
                            /// ImageInfo has no constructor, unlike the classes around it, so it is
                            /// filled with an object initializer such as new ImageInfo { image_id =
                            /// id }.
                            /// </summary>
                            public class ImageInfo
                            {
                                public string image_id { get; set; }
                            }
                        }
                    }
                }

                /// <summary>
                /// Dimension requires all three sizes in the order length, height, width, the same
                /// as its properties. AddItemRequest.Dimension lists height first.
                /// </summary>
                public class Dimension
                {
                    public Dimension(long package_length, long package_height, long package_width)
                    {
                        this.package_length = package_length;
                        this.package_height = package_height;
                        this.package_width = package_width;
                    }

                    public long package_length { get; set; }
                    public long package_height { get; set; }
                    public long package_width { get; set; }
                }

                /// <summary>
                /// Image requires the id list and stores that same list reference.
                /// </summary>
                public class Image
                {
                    public Image(List<string> image_id_list)
                    {
                        this.image_id_list = image_id_list;
                    }

                    public List<string> image_id_list { get; set; }
                }

                public class LogisticInfo
                {
                    /// <summary>
                    /// enabled and logistic_id are required. shipping_fee, size_id and is_free are
                    /// nullable and default to null, so an entry can carry just enabled and
                    /// logistic_id without the others.
                    /// </summary>
                    public LogisticInfo(bool enabled, long logistic_id, double? shipping_fee = null, long? size_id = null, bool? is_free = null)
                    {
                        this.enabled = enabled;
                        this.shipping_fee = shipping_fee;
                        this.size_id = size_id;
                        this.logistic_id = logistic_id;
                        this.is_free = is_free;
                    }

                    public bool enabled { get; set; }
                    public double? shipping_fee { get; set; }
                    public long? size_id { get; set; }
                    public long logistic_id { get; set; }
                    public bool? is_free { get; set; }
                }

                public class PreOrder
                {
                    /// <summary>
                    /// This PreOrder takes days_to_ship first and is_pre_order second, the reverse
                    /// of UpdateModelRequest._Model.PreOrder. The types differ, so a swapped call
                    /// fails to compile rather than mixing values.
                    /// </summary>
                    public PreOrder(long days_to_ship, bool is_pre_order)
                    {
                        this.is_pre_order = is_pre_order;
                        this.days_to_ship = days_to_ship;
                    }

                    public bool is_pre_order { get; set; }
                    public long days_to_ship { get; set; }
                }

                public class TaxInfo
                {
                    /// <summary>
                    /// All seven tax fields are optional strings, so positional calls can easily
                    /// misplace one; pass them by name, for example new TaxInfo(ncm: code).
                    /// </summary>
                    public TaxInfo(string ncm = null, string same_state_cfop = null, string diff_state_cfop = null, string csosn = null, string origin = null, string cest = null, string measure_unit = null)
                    {
                        this.ncm = ncm;
                        this.same_state_cfop = same_state_cfop;
                        this.diff_state_cfop = diff_state_cfop;
                        this.csosn = csosn;
                        this.origin = origin;
                        this.cest = cest;
                        this.measure_unit = measure_unit;
                    }

                    public string ncm { get; set; }
                    public string same_state_cfop { get; set; }
                    public string diff_state_cfop { get; set; }
                    public string csosn { get; set; }
                    public string origin { get; set; }
                    public string cest { get; set; }
                    public string measure_unit { get; set; }
                }

                public class Wholesale
                {
                    /// <summary>
                    /// Takes max_count, unit_price, min_count in that order, maximum before
                    /// minimum. Both counts are longs, so swapping them compiles: new Wholesale(10,
                    /// 9.5, 2) sets max_count 10 and min_count 2.
                    /// </summary>
                    public Wholesale(long max_count, double unit_price, long min_count)
                    {
                        this.max_count = max_count;
                        this.unit_price = unit_price;
                        this.min_count = min_count;
                    }

                    public long max_count { get; set; }
                    public double unit_price { get; set; }
                    public long min_count { get; set; }
                }
            }
        }
    }
}
