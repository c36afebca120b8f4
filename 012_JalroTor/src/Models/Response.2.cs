/*
 * Maps one row of an accounting order result. It is nested in Accounting.Order and extends
 * Models.Response, so it also carries entpPwd and basicCheckMsgList. Each JsonProperty attribute
 * fixes the JSON key to the upper-case name. Every field, dates and prices included, stays a
 * string, so any parsing into numbers or dates happens outside this class.
 */
using Newtonsoft.Json;

namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Order
        {
            public class Response : Models.Response
            {
                /// <summary>
                /// VAT_STRING appears only in this order response, not in the Return or Retention
                /// responses.
                /// </summary>
                [JsonProperty("VAT_STRING")]
                public string VAT_STRING { get; set; }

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

                [JsonProperty("ORDER_TYPE_STR")]
                public string ORDER_TYPE_STR { get; set; }

                [JsonProperty("OUT_CLOSE_DATE")]
                public string OUT_CLOSE_DATE { get; set; }

                [JsonProperty("PROC_DATE")]
                public string PROC_DATE { get; set; }

                [JsonProperty("DELY_HOPE_DATE")]
                public string DELY_HOPE_DATE { get; set; }

                [JsonProperty("RECEIVER_MASK")]
                public string RECEIVER_MASK { get; set; }

                [JsonProperty("ENTP_GOODS_NO")]
                public string ENTP_GOODS_NO { get; set; }

                [JsonProperty("GOODS_CODE")]
                public string GOODS_CODE { get; set; }

                [JsonProperty("GOODS_NAME")]
                public string GOODS_NAME { get; set; }

                [JsonProperty("GOODSDT_CODE")]
                public string GOODSDT_CODE { get; set; }

                [JsonProperty("GOODSDT_INFO")]
                public string GOODSDT_INFO { get; set; }

                [JsonProperty("SYSLAST")]
                public string SYSLAST { get; set; }

                /// <summary>
                /// BUY_PRICE_REDUCE_VAT and BUY_PRICE arrive as separate strings. Nothing here
                /// derives one from the other or checks that they agree.
                /// </summary>
                [JsonProperty("BUY_PRICE_REDUCE_VAT")]
                public string BUY_PRICE_REDUCE_VAT { get; set; }

                [JsonProperty("BUY_PRICE")]
                public string BUY_PRICE { get; set; }

                /// <summary>
                /// SALE_PRICE is also text, so comparing it with the buy prices needs parsing
                /// first.
                /// </summary>
                [JsonProperty("SALE_PRICE")]
                public string SALE_PRICE { get; set; }

                [JsonProperty("DESCRIBE_NOTE")]
                public string DESCRIBE_NOTE { get; set; }
            }
        }
    }
}
