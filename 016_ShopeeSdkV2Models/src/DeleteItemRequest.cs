/*
 * Carries the single item id to delete, passed to the constructor and kept in a settable property.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class DeleteItem
        {
            public class DeleteItemRequest : Request
            {
                public DeleteItemRequest(long item_id) => this.item_id = item_id;
                public long item_id { get; set; }
            }
        }
    }
}
