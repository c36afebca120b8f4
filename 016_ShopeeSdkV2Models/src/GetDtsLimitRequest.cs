/*
 * Carries the category id whose days-to-ship limits are asked for, set by the constructor.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetDtsLimit
        {
            public class GetDtsLimitRequest : Request
            {
                public GetDtsLimitRequest(long category_id) => this.category_id = category_id;
                public long category_id { get; set; }
            }
        }
    }
}
