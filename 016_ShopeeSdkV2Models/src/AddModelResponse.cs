/*
 * Describes the reply to adding models. The response property holds a list of _Model entries, each
 * with its model id, tier indexes, SKU, and lists of stock and price info. All members are plain
 * settable properties.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class AddModel
        {
            public class AddModelResponse : Response
            {
                public _Response response { get; set; }

                /// <summary>
                /// _Model sits beside _Response rather than inside it, so its full name is
                /// AddModelResponse._Model.
                /// </summary>
                public class _Model
                {
                    public List<long> tier_index { get; set; }
                    public long model_id { get; set; }
                    public List<StockInfo> stock_info { get; set; }
                    public List<PriceInfo> price_info { get; set; }
                    public string model_sku { get; set; }

                    public class StockInfo
                    {
                        public long stock_type { get; set; }
                        public long normal_stock { get; set; }
                    }

                    public class PriceInfo
                    {
                        /// <summary>
                        /// original_price is a double, the same type as the request's
                        /// Model.original_price.
                        /// </summary>
                        public double original_price { get; set; }
                    }
                }

                public class _Response
                {
                    public List<_Model> model { get; set; }
                }
            }
        }
    }
}
