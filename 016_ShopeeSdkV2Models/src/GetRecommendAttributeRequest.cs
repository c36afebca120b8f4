/*
 * Holds an item name, a category id and an optional cover image id for an attribute recommendation
 * call. cover_image_id is a long?, while other image ids in this namespace are strings.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetRecommendAttribute
        {
            public class GetRecommendAttributeRequest : Request
            {
                public GetRecommendAttributeRequest(string item_name, long category_id, long? cover_image_id = null)
                {
                    this.item_name = item_name;
                    this.cover_image_id = cover_image_id;
                    this.category_id = category_id;
                }
                public string item_name { get; set; }
                public long? cover_image_id { get; set; }
                public long category_id { get; set; }
            }
        }
    }
}
