/*
 * Carries a list of items, each with its id and its own unlist flag, so one list can mix true and
 * false entries.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UnlistItem
        {
            public class UnlistItemRequest : Request
            {
                public UnlistItemRequest(List<Item> item_list)
                {
                    this.item_list = item_list;
                }

                public List<Item> item_list { get; set; }

                public class Item
                {
                    /// <summary>
                    /// Both arguments are required; unlist has no default value.
                    /// </summary>
                    public Item(long item_id, bool unlist)
                    {
                        this.item_id = item_id;
                        this.unlist = unlist;
                    }

                    public long item_id { get; set; }
                    public bool unlist { get; set; }
                }
            }
        }
    }
}
