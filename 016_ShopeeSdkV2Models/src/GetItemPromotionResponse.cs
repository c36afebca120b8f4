/*
 * Describes promotion data per item. success_list holds one Success per item, each with a list of
 * _Promotion records. A record gives the promotion type and id, a model id, start and end times,
 * price rows, reserved stock rows, a staging string and a V2 stock summary. There is no failure
 * list in this shape.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemPromotion
        {
            public class GetItemPromotionResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Success> success_list { get; set; }

                    public class Success
                    {
                        public long item_id { get; set; }
                        public List<_Promotion> promotion { get; set; }

                        public class _Promotion
                        {
                            public string promotion_type { get; set; }
                            public long promotion_id { get; set; }
                            /// <summary>
                            /// model_id is a long, the same type as _Model.model_id in
                            /// GetModelListResponse.
                            /// </summary>
                            public long model_id { get; set; }
                            public long start_time { get; set; }
                            public long end_time { get; set; }
                            /// <summary>
                            /// Prices and reserved stock come as lists. The V2 stock info is a
                            /// single object holding only a total reserved count.
                            /// </summary>
                            public List<PromotionPriceInfo> promotion_price_info { get; set; }
                            public List<ReservedStockInfo> reserved_stock_info { get; set; }
                            public string promotion_staging { get; set; }
                            public PromotionStockInfoV2 promotion_stock_info_v2 { get; set; }

                            public class PromotionPriceInfo
                            {
                                /// <summary>
                                /// promotion_price is a long, like current_price in the other reply
                                /// classes of this namespace.
                                /// </summary>
                                public long promotion_price { get; set; }
                            }

                            public class PromotionStockInfoV2
                            {
                                public SummaryInfo summary_info { get; set; }

                                public class SummaryInfo
                                {
                                    public long total_reserved_stock { get; set; }
                                }
                            }

                            public class ReservedStockInfo
                            {
                                public long stock_type { get; set; }
                                public string stock_location_id { get; set; }
                                public long reserved_stock { get; set; }
                            }
                        }
                    }
                }
            }
        }
    }
}
