/*
 * Declares an empty Response subclass with only inherited members.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateSizeChart
        {
            public class UpdateSizeChartResponse : Response { }
        }
    }
}
