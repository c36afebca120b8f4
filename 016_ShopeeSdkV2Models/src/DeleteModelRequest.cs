/*
 * Identifies one model to delete by its item id and model id, both required by the constructor.
 * The two are plain longs, so swapping the arguments still compiles.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class DeleteModel
        {
            public class DeleteModelRequest : Request
            {
                public DeleteModelRequest(long item_id, long model_id)
                {
                    this.item_id = item_id;
                    this.model_id = model_id;
                }
                
                public long item_id { get; set; }

                public long model_id { get; set; }
            }
        }
    }
}
