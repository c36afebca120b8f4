/*
 * Describes one page of the item list: items with id, status string and update time, a total
 * count, and has_next_page. next_offset is nullable and feeds GetItemListRequest's offset once its
 * value is taken.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemList
        {
            public class GetItemListResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<_Item> item { get; set; }
                    public long total_count { get; set; }
                    public bool has_next_page { get; set; }
                    public long? next_offset { get; set; }

                    public class _Item
                    {
                        public long item_id { get; set; }
                        public string item_status { get; set; }
                        public long update_time { get; set; }
                    }
                }
            }
        }
    }
}
