/*
 * Describes the boost reply as a list of failures, each with an item id and a reason, and a
 * success object holding the ids that went through.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class BoostItem
        {
            public class BoostItemResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Failure> failure_list { get; set; }
                    /// <summary>
                    /// success_list is a single Success object wrapping its own id list, not a list
                    /// of entries like failure_list.
                    /// </summary>
                    public Success success_list { get; set; }

                    public class Success
                    {
                        public List<long> item_id_list { get; set; }
                    }

                    public class Failure
                    {
                        public long item_id { get; set; }
                        public string failed_reason { get; set; }
                    }
                }
            }
        }
    }
}
