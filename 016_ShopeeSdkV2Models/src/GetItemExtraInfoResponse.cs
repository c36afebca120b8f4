/*
 * Describes per-item counters in the extra info reply: sales, views, likes, rating and comment
 * count, all longs, for each entry in item_list. It names Response as Core.Response because this
 * file has no using for ShopeeSdkV2.Core.
 */
using System.Collections.Generic;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemExtraInfo
        {
            public class GetItemExtraInfoResponse : Core.Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<ItemList> item_list { get; set; }

                    public class ItemList
                    {
                        /// <summary>
                        /// item_id is typed object, so callers must convert it before treating it
                        /// as a long id.
                        /// </summary>
                        public object item_id { get; set; }
                        public long sale { get; set; }
                        public long views { get; set; }
                        public long likes { get; set; }
                        public long rating_star { get; set; }
                        public long comment_count { get; set; }
                    }
                }
            }
        }
    }
}
