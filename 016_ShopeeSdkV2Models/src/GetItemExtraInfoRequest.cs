/*
 * Joins the given item ids into one comma-separated string at construction, for example [7, 8, 9]
 * becomes "7,8,9". A null list throws ArgumentNullException.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemExtraInfo
        {
            public class GetItemExtraInfoRequest : Request
            {
                public GetItemExtraInfoRequest(List<long> item_id_list)
                {
                    this.item_id_list = string.Join(",", item_id_list);
                }

                public string item_id_list { get; set; }
            }
        }
    }
}
