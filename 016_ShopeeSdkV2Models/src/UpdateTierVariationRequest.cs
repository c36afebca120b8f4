/*
 * Carries an item id and a list of tiers, each a name with options that may carry an image id.
 * Unlike InitTierVariationRequest, it has no model list.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateTierVariation
        {
            public class UpdateTierVariationRequest : Request
            {
                public UpdateTierVariationRequest(long item_id, List<TierVariation> tier_variation)
                {
                    this.item_id = item_id;
                    this.tier_variation = tier_variation;
                }

                public long item_id { get; set; }
                public List<TierVariation> tier_variation { get; set; }

                /// <summary>
                /// Mirrors InitTierVariationRequest.TierVariation member for member but is a
                /// separate type, so one cannot be passed where the other is expected.
                /// </summary>
                public class TierVariation
                {
                    public TierVariation(string name, List<Option> option_list)
                    {
                        this.name = name;
                        this.option_list = option_list;
                    }

                    public string name { get; set; }
                    public List<Option> option_list { get; set; }

                    public class Option
                    {
                        /// <summary>
                        /// image defaults to null, so new Option("S") builds an option with text
                        /// only. To attach an image, pass new TierVariation.Option.Image(id).
                        /// </summary>
                        public Option(string option, Image image = null)
                        {
                            this.option = option;
                            this.image = image;
                        }

                        public string option { get; set; }
                        public Image image { get; set; }

                        public class Image
                        {
                            public Image(string image_id)
                            {
                                this.image_id = image_id;
                            }

                            public string image_id { get; set; }
                        }
                    }
                }
            }
        }
    }
}
