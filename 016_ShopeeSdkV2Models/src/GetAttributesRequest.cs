/*
 * Holds a category id and a language for an attribute lookup. language defaults to "zh-hant" when
 * left out, so a caller wanting another language must pass it.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetAttributes
        {
            public class GetAttributesRequest : Request
            {
                public GetAttributesRequest(long category_id, string language="zh-hant") 
                {
                    this.language = language;
                    this.category_id = category_id;
                }

                public string language { get; set; }
                public long category_id { get; set; }
            }
        }
    }
}
