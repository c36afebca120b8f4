/*
 * Holds the item name to get category suggestions for; the constructor sets it and the setter can
 * change it later.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class CategoryRecommend
        {
            public class CategoryRecommendRequest : Request
            {
                public CategoryRecommendRequest(string item_name) => this.item_name = item_name;
                public string item_name { get; set; }
            }
        }
    }
}
