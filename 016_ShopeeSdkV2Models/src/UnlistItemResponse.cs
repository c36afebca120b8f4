/*
 * Describes the outcome per item. Success entries echo the id and the unlist flag, and failure
 * entries give the id and a reason string.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UnlistItem
        {
            public class UnlistItemResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<FailureList> failure_list { get; set; }
                    public List<SuccessList> success_list { get; set; }

                    /// <summary>
                    /// Success entries repeat unlist, so a caller can see which flag value each
                    /// item was handled with.
                    /// </summary>
                    public class SuccessList
                    {
                        public long item_id { get; set; }
                        public bool unlist { get; set; }
                    }

                    public class FailureList
                    {
                        public long item_id { get; set; }
                        public string failed_reason { get; set; }
                    }
                }
            }
        }
    }
}
