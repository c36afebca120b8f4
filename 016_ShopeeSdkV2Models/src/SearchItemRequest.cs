/*
 * Holds a search query. page_size defaults to 100, and offset, item_name and attribute_status are
 * all optional and nullable.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class SearchItem
        {
            public class SearchItemRequest : Request
            {
                public SearchItemRequest(
                    long page_size = 100,
                    string offset = null,
                    string item_name = null,
                    long? attribute_status = null)
                {
                    this.offset = offset;
                    this.page_size = page_size;
                    this.item_name = item_name;
                    this.attribute_status = attribute_status;
                }

                /// <summary>
                /// offset is a string, while SearchItemResponse.next_offset is long?, so a returned
                /// offset needs ToString() before it is passed back.
                /// </summary>
                public string offset { get; set; }
                public long page_size { get; set; }
                public string item_name { get; set; }
                public long? attribute_status { get; set; }
            }
        }
    }
}
