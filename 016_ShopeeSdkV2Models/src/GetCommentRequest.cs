/*
 * Holds filters and paging for a comment call. Every parameter is optional: item_id and comment_id
 * are nullable, and page_size defaults to 100.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetComment
        {
            public class GetCommentRequest : Request
            {
                public GetCommentRequest(string cursor = "", long? item_id = null, long? comment_id = null, long page_size = 100)
                {
                    this.item_id = item_id;
                    this.comment_id = comment_id;
                    this.cursor = cursor;
                    this.page_size = page_size;
                }

                public long? item_id { get; set; }
                public long? comment_id { get; set; }
                /// <summary>
                /// cursor is a string, and GetCommentResponse.next_cursor is a string too, so that
                /// value can be passed straight back here.
                /// </summary>
                public string cursor { get; set; }
                public long page_size { get; set; }
            }
        }
    }
}
