/*
 * Describes the boosted-item reply as a list of entries, each pairing an item id with
 * cool_down_second held as a long.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetBoostedList
        {
            public class GetBoostedListResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Item> item_list { get; set; }

                    public class Item
                    {
                        public long item_id { get; set; }
                        public long cool_down_second { get; set; }
                    }
                }
            }
        }
    }
}
