/*
 * Describes the listing limits reply as one object with ten nested limit groups. Eight of them are
 * a min_limit and max_limit pair covering price, wholesale threshold, stock, name length, image
 * count, description length, tier variation names and tier options. item_count_limit has only a
 * maximum, and the extended description group has eight bounds of its own. All members are
 * settable properties with no logic. Values for AddItemRequest or UpdateItemRequest can be checked
 * against these before sending.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemLimit
        {
            public class GetItemLimitResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public PriceLimit price_limit { get; set; }
                    public WholesalePriceThresholdPercentageOfOriginalPrice wholesale_price_threshold_percentage_of_original_price { get; set; }
                    public StockLimit stock_limit { get; set; }
                    public ItemNameLengthLimit item_name_length_limit { get; set; }
                    public ItemImageCountLimit item_image_count_limit { get; set; }
                    public ItemDescriptionLengthLimit item_description_length_limit { get; set; }
                    public TierVariationNameLengthLimit tier_variation_name_length_limit { get; set; }
                    public TierVariationOptionLengthLimit tier_variation_option_length_limit { get; set; }
                    public ItemCountLimit item_count_limit { get; set; }
                    public ExtendedDescriptionLimit extended_description_limit { get; set; }

                    /// <summary>
                    /// Bounds for extended description text length, image count, minimum image
                    /// width and height, and image aspect ratio. Only the aspect ratio minimum is a
                    /// double.
                    /// </summary>
                    public class ExtendedDescriptionLimit
                    {
                        public long description_text_length_min { get; set; }
                        public long description_text_length_max { get; set; }
                        public long description_image_num_min { get; set; }
                        public long description_image_num_max { get; set; }
                        public long description_image_width_min { get; set; }
                        public long description_image_height_min { get; set; }
                        public double description_image_aspect_ratio_min { get; set; }
                        public long description_image_aspect_ratio_max { get; set; }
                    }

                    /// <summary>
                    /// Holds only an upper bound; there is no min_limit member.
                    /// </summary>
                    public class ItemCountLimit
                    {
                        public long max_limit { get; set; }
                    }

                    public class ItemDescriptionLengthLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    /// <summary>
                    /// Bounds on how many image ids an item carries, such as the entries in
                    /// AddItemRequest.Image.image_id_list.
                    /// </summary>
                    public class ItemImageCountLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    public class ItemNameLengthLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    /// <summary>
                    /// min_limit is a double so a fractional floor fits, while max_limit is a long.
                    /// </summary>
                    public class PriceLimit
                    {
                        public double min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    /// <summary>
                    /// A long normal_stock, such as AddItemRequest.normal_stock, can be compared
                    /// with these bounds directly. For example, 50 passes a range of 0 to 1000.
                    /// </summary>
                    public class StockLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    public class TierVariationNameLengthLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    /// <summary>
                    /// Bounds for the option strings in a tier variation, such as
                    /// InitTierVariationRequest's Option.option.
                    /// </summary>
                    public class TierVariationOptionLengthLimit
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }

                    public class WholesalePriceThresholdPercentageOfOriginalPrice
                    {
                        public long min_limit { get; set; }
                        public long max_limit { get; set; }
                    }
                }
            }
        }
    }
}
