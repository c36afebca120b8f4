/*
 * Carries a list of replies, each pairing a comment id with the reply text, both set through
 * constructors. Nothing checks the list for duplicate ids.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class ReplyComment
        {
            public class ReplyCommentRequest : Request
            {
                public ReplyCommentRequest(List<Comment> comment_list)
                {
                    this.comment_list = comment_list;
                }

                public List<Comment> comment_list { get; set; }

                public class Comment
                {
                    /// <summary>
                    /// comment_id is a long, the same type as ItemComment.comment_id in
                    /// GetCommentResponse, so ids can be taken from there.
                    /// </summary>
                    public Comment(long comment_id, string comment)
                    {
                        this.comment_id = comment_id;
                        this.comment = comment;
                    }

                    public long comment_id { get; set; }
                    public string comment { get; set; }
                }
            }
        }
    }
}
