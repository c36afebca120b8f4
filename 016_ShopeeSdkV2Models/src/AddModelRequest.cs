/*
 * Builds the data for adding models to an existing item: an item id and a list of Model entries.
 * Each entry holds tier indexes, normal stock and a price, plus an optional SKU and optional
 * per-location seller stock. Every class here has a constructor that copies its arguments into
 * settable properties without checks.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class AddModel
        {
            public class AddModelRequest : Request
            {
                public AddModelRequest(long item_id, List<Model> model_list)
                {
                    this.item_id = item_id;
                    this.model_list = model_list;
                }

                public long item_id { get; set; }
                public List<Model> model_list { get; set; }
                
                /// <summary>
                /// Model takes three required values. model_sku and seller_stock default to null,
                /// so an omitted one stays null.
                /// </summary>
                public class Model
                {
                    public Model(List<long> tier_index, long normal_stock, double original_price, string model_sku = null, List<SellerStock> seller_stock = null)        
                    {
                        this.tier_index = tier_index;
                        this.normal_stock = normal_stock;
                        this.original_price = original_price;
                        this.model_sku = model_sku;
                        this.seller_stock = seller_stock;
                    }

                    /// <summary>
                    /// tier_index is a list of longs, while GetModelListResponse and
                    /// InitTierVariationResponse read tier indexes back as List&lt;int&gt;.
                    /// </summary>
                    public List<long> tier_index { get; set; }
                    public long normal_stock { get; set; }
                    public double original_price { get; set; }
                    public string model_sku { get; set; }
                    public List<SellerStock> seller_stock { get; set; }
                    
                    public class SellerStock
                    {
                        /// <summary>
                        /// location_id comes last and defaults to null, so new SellerStock(10)
                        /// holds stock 10 with no location.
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
            }
        }
    }
}
