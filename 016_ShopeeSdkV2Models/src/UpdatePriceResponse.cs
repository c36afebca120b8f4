/*
 * Describes per-model results of a price update. Success entries give the model id and the price
 * as a double, and failure entries give the model id and a reason string.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdatePrice
        {
            public class UpdatePriceResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Failure> failure_list { get; set; }
                    public List<Success> success_list { get; set; }

                    public class Success
                    {
                        /// <summary>
                        /// model_id is a plain long here, while the request's is long?, so an entry
                        /// never holds null for it.
                        /// </summary>
                        public long model_id { get; set; }
                        public double original_price { get;set; }
                    }

                    public class Failure
                    {
                        public long model_id { get; set; }
                        public string failed_reason { get; set; }
                    }
                }
            }
        }
    }
}
