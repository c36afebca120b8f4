/*
 * Carries an item id and a list of prices, each a double original price with an optional model id.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdatePrice
        {
            public class UpdatePriceRequest : Request
            {
                public UpdatePriceRequest(long item_id, List<Price> price_list)
                {
                    this.item_id = item_id;
                    this.price_list = price_list;
                }
                
                public long item_id { get; set; }
                public List<Price> price_list { get; set; }

                public class Price
                {
                    /// <summary>
                    /// original_price comes first and model_id defaults to null. new Price(19.9)
                    /// leaves model_id null, while new Price(19.9, 5) sets it to 5.
                    /// </summary>
                    public Price(double original_price, long? model_id = null)
                    {
                        this.model_id = model_id;
                        this.original_price = original_price;
                    }

                    public long? model_id { get; set; }
                    public double original_price { get; set; }
                }
            }
        }
    }
}
