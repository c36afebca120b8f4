/*
 * Describes the reply to setting up variations: the item id, the tiers with options that may carry
 * an image URL, and the created models. Each model has an id, an SKU, stock, price and seller
 * stock. Types are settable properties without logic.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class InitTierVariation
        {
            public class InitTierVariationResponse : Response
            {
                public _Response response { get; set; }
                
                public class _Response
                {
                    public long item_id { get; set; }
                    public List<TierVariation> tier_variation { get; set; }
                    public List<_Model> model { get; set; }

                    public class TierVariation
                    {
                        public string name { get; set; }
                        public List<Option> option_list { get; set; }

                        public class Option
                        {
                            public _Image image { get; set; }
                            public string option { get; set; }

                            /// <summary>
                            /// The reply's option image carries only image_url, while the request's
                            /// Image carries only image_id, so the two share no field.
                            /// </summary>
                            public class _Image
                            {
                                public string image_url { get; set; }
                            }
                        }
                    }

                    public class _Model
                    {
                        /// <summary>
                        /// tier_index is List&lt;int&gt; here, not the List&lt;long&gt; used by the
                        /// request.
                        /// </summary>
                        public List<int> tier_index { get; set; }
                        /// <summary>
                        /// model_id is a long, the type later taken by UpdateModelRequest._Model,
                        /// DeleteModelRequest and UpdatePriceRequest.Price.
                        /// </summary>
                        public long model_id { get; set; }
                        public string model_sku { get; set; }
                        public List<StockInfo> stock_info { get; set; }
                        public List<PriceInfo> price_info { get; set; }
                        public List<SellerStock> seller_stock { get; set; }

                        public class PriceInfo
                        {
                            /// <summary>
                            /// original_price is a double, the same type the request's _Model took.
                            /// </summary>
                            public double original_price { get; set; }
                        }

                        public class SellerStock
                        {
                            public string location_id { get; set; }
                            public long stock { get; set; }
                        }

                        public class StockInfo
                        {
                            public long stock_type { get; set; }
                            public long normal_stock { get; set; }
                        }
                    }
                }
            }
        }
    }
}
