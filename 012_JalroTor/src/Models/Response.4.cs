/*
 * Maps one row of an accounting retention result. It is nested in Accounting.Retention and extends
 * Models.Response. It keeps the shared order and goods keys but has no ORDER_TYPE_STR, PROC_DATE,
 * DELY_HOPE_DATE, RECEIVER_MASK or ENTP_GOODS_NO. It adds BUY_MED_NAME, SET_GOODS_CODE, YOUBO_QTY
 * and YOUBO_AMT. Every value is a string.
 */
using Newtonsoft.Json;

namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Retention
        {
            public class Response : Models.Response
            {
                [JsonProperty("COMPLETE_ORDER_NO")]
                public string COMPLETE_ORDER_NO { get; set; }

                [JsonProperty("ORDER_DATE")]
                public string ORDER_DATE { get; set; }

                [JsonProperty("DELY_GB_NAME")]
                public string DELY_GB_NAME { get; set; }

                [JsonProperty("SLIP_NO")]
                public string SLIP_NO { get; set; }

                [JsonProperty("DELY_GB_STR")]
                public string DELY_GB_STR { get; set; }

                [JsonProperty("OUT_CLOSE_DATE")]
                public string OUT_CLOSE_DATE { get; set; }

                [JsonProperty("GOODS_CODE")]
                public string GOODS_CODE { get; set; }

                [JsonProperty("GOODS_NAME")]
                public string GOODS_NAME { get; set; }

                [JsonProperty("GOODSDT_CODE")]
                public string GOODSDT_CODE { get; set; }

                [JsonProperty("GOODSDT_INFO")]
                public string GOODSDT_INFO { get; set; }

                /// <summary>
                /// BUY_MED_NAME and SET_GOODS_CODE exist only in this retention response.
                /// </summary>
                [JsonProperty("BUY_MED_NAME")]
                public string BUY_MED_NAME { get; set; }

                [JsonProperty("SET_GOODS_CODE")]
                public string SET_GOODS_CODE { get; set; }

                [JsonProperty("BUY_COST")]
                public string BUY_COST { get; set; }

                [JsonProperty("BUY_PRICE")]
                public string BUY_PRICE { get; set; }

                [JsonProperty("SALE_PRICE")]
                public string SALE_PRICE { get; set; }

                /// <summary>
                /// YOUBO_QTY and YOUBO_AMT are independent strings, and nothing here ties the
                /// amount to the quantity.
                /// </summary>
                [JsonProperty("YOUBO_QTY")]
                public string YOUBO_QTY { get; set; }

                [JsonProperty("YOUBO_AMT")]
                public string YOUBO_AMT { get; set; }
            }
        }
    }
}
