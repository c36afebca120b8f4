/*
 * Carries the one item id whose models and tier variations are asked for, set by the constructor.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetModelList
        {
            public class GetModelListRequest : Request
            {
                public GetModelListRequest(long item_id) => this.item_id = item_id;
                public long item_id { get; set; }
            }
        }
    }
}
