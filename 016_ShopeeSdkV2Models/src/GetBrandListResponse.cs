/*
 * Describes one page of brands with paging data: has_next_page and a nullable next_offset. The
 * page also carries is_mandatory and input_type.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetBrandList
        {
            public class GetBrandListResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Brand> brand_list { get; set; }
                    public bool has_next_page { get; set; }
                    /// <summary>
                    /// next_offset is nullable, so check HasValue before copying it into
                    /// GetBrandListRequest.offset, which is a plain long.
                    /// </summary>
                    public long? next_offset { get; set; }
                    public bool is_mandatory { get; set; }
                    public string input_type { get; set; }

                    /// <summary>
                    /// Each brand has an id together with an original name and a display name.
                    /// </summary>
                    public class Brand
                    {
                        public long brand_id { get; set; }
                        public string original_brand_name { get; set; }
                        public string display_brand_name { get; set; }
                    }
                }
            }
        }
    }
}
