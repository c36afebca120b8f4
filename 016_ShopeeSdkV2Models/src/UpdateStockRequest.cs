/*
 * Builds a stock change for one item: a list of Stock entries. Each entry holds a normal stock
 * count, an optional model id and optional per-location seller stock.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateStock
        {
            public class UpdateStockRequest : Request
            {
                public UpdateStockRequest(long item_id, List<Stock> stock_list)
                {
                    this.item_id = item_id;
                    this.stock_list = stock_list;
                }

                public long item_id { get; set; }
                public List<Stock> stock_list { get; set; }

                public class Stock
                {
                    /// <summary>
                    /// normal_stock is required and comes first, and model_id and seller_stock
                    /// default to null. new Stock(50) sets only the normal count, while new
                    /// Stock(50, 7) also sets model_id to 7.
                    /// </summary>
                    public Stock(long normal_stock, long? model_id = null, List<SellerStock> seller_stock = null)
                    {
                        this.model_id = model_id;
                        this.normal_stock = normal_stock;
                        this.seller_stock = seller_stock;
                    }

                    public long? model_id { get; set; }
                    public long normal_stock { get; set; }
                    public List<SellerStock> seller_stock { get; set; }

                    public class SellerStock
                    {
                        /// <summary>
                        /// stock comes first and location_id defaults to null, matching SellerStock
                        /// in AddModelRequest.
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
