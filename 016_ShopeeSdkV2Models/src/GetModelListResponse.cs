/*
 * Describes an item's variations. tier_variation lists the named tiers with their option strings.
 * model lists the models, each with an id, a promotion id, tier indexes, stock and price rows, an
 * SKU, pre-order data and a V2 stock view. All types are settable properties without logic.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetModelList
        {
            public class GetModelListResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    /// <summary>
                    /// tier_variation and model sit side by side; nothing in these classes links a
                    /// tier_index entry to a position in option_list.
                    /// </summary>
                    public List<TierVariation> tier_variation { get; set; }
                    public List<_Model> model { get; set; }

                    public class _Model
                    {
                        public long model_id { get; set; }
                        public long promotion_id { get; set; }
                        /// <summary>
                        /// tier_index is List&lt;int&gt;, while AddModelRequest and
                        /// InitTierVariationRequest send List&lt;long&gt;. Copying between them
                        /// needs a conversion, for example Select(i =&gt; (long)i).
                        /// </summary>
                        public List<int> tier_index { get; set; }
                        public List<StockInfo> stock_info { get; set; }
                        public List<PriceInfo> price_info { get; set; }
                        public string model_sku { get; set; }
                        public PreOrder pre_order { get; set; }
                        public StockInfoV2 stock_info_v2 { get; set; }

                        public class PreOrder
                        {
                            public bool is_pre_order { get; set; }
                            public long days_to_ship { get; set; }
                        }

                        public class PriceInfo
                        {
                            public long current_price { get; set; }
                            public long original_price { get; set; }
                            /// <summary>
                            /// Besides current and original prices, each row has inflated versions
                            /// of both, all longs.
                            /// </summary>
                            public long inflated_price_of_current_price { get; set; }
                            public long inflated_price_of_original_price { get; set; }
                        }

                        public class StockInfo
                        {
                            public long stock_type { get; set; }
                            public string stock_location_id { get; set; }
                            public long current_stock { get; set; }
                            public long normal_stock { get; set; }
                            /// <summary>
                            /// reserved_stock is int? so it can be absent, while the other counts
                            /// are non-nullable longs.
                            /// </summary>
                            public int? reserved_stock { get; set; }
                        }

                        /// <summary>
                        /// Uses the same split as GetItemBaseInfoResponse, summary totals plus
                        /// per-location SellerStock rows, but declared again here as separate
                        /// types.
                        /// </summary>
                        public class StockInfoV2
                        {
                            public SummaryInfo summary_info { get; set; }
                            public List<SellerStock> seller_stock { get; set; }

                            public class SummaryInfo
                            {
                                public long total_reserved_stock { get; set; }
                                public long total_available_stock { get; set; }
                            }

                            public class SellerStock
                            {
                                public string location_id { get; set; }
                                public long stock { get; set; }
                            }
                        }
                    }

                    public class TierVariation
                    {
                        public string name { get; set; }
                        public List<OptionList> option_list { get; set; }

                        /// <summary>
                        /// Each option is a class wrapping one string, not a bare string.
                        /// </summary>
                        public class OptionList
                        {
                            public string option { get; set; }
                        }
                    }
                }
            }
        }
    }
}
