/*
 * Describes one page of item comments, with a more flag and a next_cursor string for paging. Each
 * comment carries ids for itself, its item, model and order, plus the buyer name, a star rating, a
 * creation time, an editable string and a hidden flag. It may also hold a reply object that can be
 * null.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetComment
        {
            public class GetCommentResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<ItemComment> item_comment_list { get; set; }
                    public bool more { get; set; }
                    public string next_cursor { get; set; }

                    public class ItemComment
                    {
                        public long comment_id { get; set; }
                        public string comment { get; set; }
                        public string buyer_username { get; set; }
                        public string order_sn { get; set; }
                        public long item_id { get; set; }
                        public long model_id { get; set; }
                        public long create_time { get; set; }
                        public long rating_star { get; set; }
                        /// <summary>
                        /// editable is a string, not a bool like hidden.
                        /// </summary>
                        public string editable { get; set; }
                        public bool hidden { get; set; }
                        public CmtReply cmt_reply { get; set; }

                        /// <summary>
                        /// CmtReply has its own hidden flag, separate from the comment's.
                        /// </summary>
                        public class CmtReply
                        {
                            public string reply { get; set; }
                            public bool hidden { get; set; }
                        }
                    }
                }
            }
        }
    }
}
