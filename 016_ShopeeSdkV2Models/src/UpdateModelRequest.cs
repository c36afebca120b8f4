/*
 * Builds the data for changing models of one item: an item id and a list of _Model entries. Each
 * entry holds a model id, an SKU and optional pre-order settings.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateModel
        {
            public class UpdateModelRequest : Request
            {
                public UpdateModelRequest(long item_id, List<_Model> model)
                {
                    this.item_id = item_id;
                    this.model = model;
                }

                public long item_id { get; set; }
                public List<_Model> model { get; set; }

                public class _Model
                {
                    /// <summary>
                    /// model_sku is required by the constructor but may be passed as null.
                    /// pre_order defaults to null, so leaving it out keeps that member null.
                    /// </summary>
                    public _Model(long model_id, string model_sku, PreOrder pre_order = null)
                    {
                        this.model_id = model_id;
                        this.model_sku = model_sku;
                        this.pre_order = pre_order;
                    }

                    public long model_id { get; set; }
                    public string model_sku { get; set; }
                    public PreOrder pre_order { get; set; }

                    public class PreOrder
                    {
                        /// <summary>
                        /// This PreOrder takes is_pre_order first and days_to_ship second, the
                        /// reverse of UpdateItemRequest.PreOrder.
                        /// </summary>
                        public PreOrder(bool is_pre_order, long days_to_ship)
                        {
                            this.is_pre_order = is_pre_order;
                            this.days_to_ship = days_to_ship;
                        }

                        public bool is_pre_order { get; set; }
                        public long days_to_ship { get; set; }
                    }
                }
            }
        }
    }
}
