/*
 * Carries an item id and an optional list of SipItemPrice entries, which stays null when not
 * passed.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateSipItemPrice
        {
            public class UpdateSipItemPriceRequest : Request
            {
                public UpdateSipItemPriceRequest(long item_id, List<SipItemPrice> sip_item_price = null)
                {
                    this.item_id = item_id;
                    this.sip_item_price = sip_item_price;
                }

                public long item_id { get; set; }
                public List<SipItemPrice> sip_item_price { get; set; }

                public class SipItemPrice
                {
                    /// <summary>
                    /// The price comes first and model_id defaults to null, so new
                    /// SipItemPrice(12.5) leaves model_id null. Two members share a name:
                    /// UpdateSipItemPriceRequest.sip_item_price is the list, while
                    /// SipItemPrice.sip_item_price is the amount.
                    /// </summary>
                    public SipItemPrice(double sip_item_price, long? model_id = null)
                    {
                        this.model_id = model_id;
                        this.sip_item_price = sip_item_price;
                    }

                    public long? model_id { get; set; }
                    public double sip_item_price { get; set; }
                }
            }
        }
    }
}
