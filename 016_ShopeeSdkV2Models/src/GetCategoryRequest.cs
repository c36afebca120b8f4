/*
 * Holds only the language for a category list call; it defaults to "zh-hant" when the constructor
 * gets no argument.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetCategory
        {
            public class GetCategoryRequest : Request
            {
                public GetCategoryRequest(string language = "zh-hant") => this.language = language;
                public string language { get; set; }
            }
        }
    }
}
