/*
 * Builds the data for setting up variations on an item in one call. It holds an item id, a list of
 * tiers each with a name and options, and a list of models. Every class has a constructor that
 * copies its arguments into settable properties, so list sizes and index ranges are not checked
 * here. Options may carry an Image holding one image id, and models may carry per-location seller
 * stock.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class InitTierVariation
        {
            public class InitTierVariationRequest : Request
            {
                /// <summary>
                /// All three arguments are required and stored as references, so later changes to
                /// the passed lists show up in this request.
                /// </summary>
                public InitTierVariationRequest(
                    long item_id, 
                    List<TierVariation> tier_variation, 
                    List<_Model> model)
                {
                    this.item_id = item_id;
                    this.tier_variation = tier_variation;
                    this.model = model;
                }

                public long item_id { get; set; }
                public List<TierVariation> tier_variation { get; set; }
                public List<_Model> model { get; set; }
                
                /// <summary>
                /// _Model has the same members and constructor as AddModelRequest.Model but is a
                /// separate type, so an instance of one cannot be passed as the other.
                /// </summary>
                public class _Model
                {
                    public _Model(
                        List<long> tier_index, 
                        long normal_stock, 
                        double original_price, 
                        string model_sku = null, 
                        List<SellerStock> seller_stock = null)        
                    {
                        this.tier_index = tier_index;
                        this.normal_stock = normal_stock;
                        this.original_price = original_price;
                        this.model_sku = model_sku;
                        this.seller_stock = seller_stock;
                    }

                    /// <summary>
                    /// tier_index is List&lt;long&gt; here, while the reply's _Model uses
                    /// List&lt;int&gt;.
                    /// </summary>
                    public List<long> tier_index { get; set; }
                    public long normal_stock { get; set; }
                    public double original_price { get; set; }
                    public string model_sku { get; set; }
                    public List<SellerStock> seller_stock { get; set; }
                    
                    public class SellerStock
                    {
                        /// <summary>
                        /// stock is required; location_id is optional and defaults to null.
                        /// </summary>
                        public SellerStock(long stock, string location_id = null)
                        {
                            this.location_id = location_id;
                            this.stock = stock;
                        }

                        public string location_id { get; set; }
                        public long stock { get; set; }
                    }
                }

                /// <summary>
                /// A tier is a name plus its list of options. Nothing checks that names or options
                /// are unique.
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
                        /// image defaults to null, so an option can be plain text, for example new
                        /// Option("Red").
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
