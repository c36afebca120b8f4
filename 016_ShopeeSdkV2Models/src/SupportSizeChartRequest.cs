/*
 * Carries the category id to check for size chart support; the constructor takes it as its only
 * argument.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class SupportSizeChart
        {
            public class SupportSizeChartRequest : Request
            {
                public SupportSizeChartRequest(long category_id)
                {
                    this.category_id = category_id;
                }

                public long category_id { get; set; }
            }
        }
    }
}
