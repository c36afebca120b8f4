/*
 * Describes the reply as a result_list of entries that hold only comment ids. There is no separate
 * failure list or per-entry status in this shape.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class ReplyComment
        {
            public class ReplyCommentResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Result> result_list { get; set; }

                    public class Result
                    {
                        public long comment_id { get; set; }
                    }
                    
                }
            }
        }
    }
}
