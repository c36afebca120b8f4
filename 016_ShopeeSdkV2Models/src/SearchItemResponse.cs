/*
 * Describes one page of search results: the matching item ids, a total count and a nullable
 * next_offset, with no has_next_page flag.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class SearchItem
        {
            public class SearchItemResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<long> item_id_list { get; set; }
                    public long? next_offset { get; set; }
                    public long total_count { get; set; }
                }
            }
        }
    }
}
