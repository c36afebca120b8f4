/*
 * Describes the days-to-ship limit reply: a min and max range in DaysToShipLimit plus a separate
 * non_pre_order_days_to_ship value, all longs.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetDtsLimit
        {
            public class GetDtsLimitResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public DaysToShipLimit days_to_ship_limit { get; set; }
                    public long non_pre_order_days_to_ship { get; set; }

                    /// <summary>
                    /// A days_to_ship value, such as UpdateItemRequest.PreOrder.days_to_ship, is a
                    /// long and can be compared with these bounds directly.
                    /// </summary>
                    public class DaysToShipLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }
                }
            }
        }
    }
}
