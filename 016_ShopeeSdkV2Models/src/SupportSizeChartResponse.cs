/*
 * Describes the support check reply as a single bool, which holds false on an instance where it
 * was never set.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class SupportSizeChart
        {
            public class SupportSizeChartResponse : Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public bool support_size_chart { get; set; }
                }
            }
        }
    }
}
