/*
 * Carries a list of item ids to boost. The expression-bodied constructor stores the list reference
 * as given.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class BoostItem
        {
            public class BoostItemRequest: Request
            {
                public BoostItemRequest(List<long> item_id_list) => this.item_id_list = item_id_list;
                public List<long> item_id_list { get; set; }
            }
        }
    }
}
