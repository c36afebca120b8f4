/*
 * Wraps the suggestion reply, whose only data is a list of category ids. The ids are long, like
 * category_id in AddItemRequest.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class CategoryRecommend
        {
            public class CategoryRecommendResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<long> category_id { get; set; }
                }
            }
        }
    }
}
