/*
 * Describes per-model stock results. Failure entries give a model id and a reason, and success
 * entries give the model id, a location id and a stock count.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateStock
        {
            public class UpdateStockResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Failure> failure_list { get; set; }
                    public List<Success> success_list { get; set; }

                    public class Failure
                    {
                        public long model_id { get; set; }
                        public string failed_reason { get; set; }
                    }

                    /// <summary>
                    /// Each success entry carries one location_id with its stock as a long.
                    /// </summary>
                    public class Success
                    {
                        public long model_id { get; set; }
                        public string location_id { get; set; }
                        public long stock { get; set; }
                    }
                }
            }
        }
    }
}
