/*
 * Describes the attribute lookup reply as a tree. It holds a list of attributes, each with names,
 * a mandatory flag, input and format strings, allowed units and a list of values. Each value may
 * name parent attributes by id pairs and parent brands by single ids. All members are settable
 * properties with no logic.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetAttributes
        {
            public class GetAttributesResponse : Response
            {
                public _Response response { get; set; }
                
                public class _Response
                {
                    public List<Attribute> attribute_list { get; set; }

                    public class Attribute
                    {
                        public long attribute_id { get; set; }
                        public string original_attribute_name { get; set; }
                        public string display_attribute_name { get; set; }
                        /// <summary>
                        /// is_mandatory is a non-nullable bool, so an instance where it was never
                        /// set holds false.
                        /// </summary>
                        public bool is_mandatory { get; set; }
                        public string input_validation_type { get; set; }
                        public string format_type { get; set; }
                        public string date_format_type { get; set; }
                        public string input_type { get; set; }
                        /// <summary>
                        /// attribute_unit is a list of unit strings, while each value's value_unit
                        /// is a single string.
                        /// </summary>
                        public List<string> attribute_unit { get; set; }
                        public List<AttributeValue> attribute_value_list { get; set; }

                        public class AttributeValue
                        {
                            public long value_id { get; set; }
                            public string original_value_name { get; set; }
                            public string display_value_name { get; set; }
                            public string value_unit { get; set; }
                            public List<ParentAttribute> parent_attribute_list { get; set; }
                            public List<ParentBrand> parent_brand_list { get; set; }

                            /// <summary>
                            /// Each ParentAttribute pairs an attribute id with one of that
                            /// attribute's value ids.
                            /// </summary>
                            public class ParentAttribute
                            {
                                public long parent_attribute_id { get; set; }
                                public long parent_value_id { get; set; }
                            }

                            /// <summary>
                            /// Holds one brand id, a long like brand_id in GetBrandListResponse.
                            /// </summary>
                            public class ParentBrand
                            {
                                public long parent_brand_id { get; set; }
                            }
                        }
                    }
                }
            }
        }
    }
}
