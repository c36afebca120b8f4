/*
 * Holds the item id and the size chart string to set, both required by the constructor. size_chart
 * is the same type as Item.size_chart in GetItemBaseInfoResponse.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateSizeChart
        {
            public class UpdateSizeChartRequest : Request
            {
                public UpdateSizeChartRequest(long item_id, string size_chart)
                {
                    this.item_id = item_id;
                    this.size_chart = size_chart;
                }

                public long item_id { get; set; }
                public string size_chart { get; set; }
            }
        }
    }
}
