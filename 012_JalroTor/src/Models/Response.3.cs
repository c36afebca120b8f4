/*
 * Maps one row of an accounting return result. It is nested in Accounting.Return and extends
 * Models.Response, so it also carries entpPwd and basicCheckMsgList. Its keys largely match the
 * order response, but it drops VAT_STRING and BUY_PRICE_REDUCE_VAT and adds REASON, BUY_COST and
 * GRADE_CTRL_CODE. All values stay strings under fixed upper-case JSON keys, so numeric and date
 * parsing is left to callers.
 */
using Newtonsoft.Json;

namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Return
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

                [JsonProperty("ORDER_TYPE_STR")]
                public string ORDER_TYPE_STR { get; set; }

                /// <summary>
                /// REASON appears only in this return response.
                /// </summary>
                [JsonProperty("REASON")]
                public string REASON { get; set; }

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
                /// BUY_COST takes the place that BUY_PRICE_REDUCE_VAT holds in the order response.
                /// The two are separate keys and are not interchangeable.
                /// </summary>
                [JsonProperty("BUY_COST")]
                public string BUY_COST { get; set; }

                [JsonProperty("BUY_PRICE")]
                public string BUY_PRICE { get; set; }

                [JsonProperty("SALE_PRICE")]
                public string SALE_PRICE { get; set; }

                [JsonProperty("DESCRIBE_NOTE")]
                public string DESCRIBE_NOTE { get; set; }

                /// <summary>
                /// GRADE_CTRL_CODE is present only in the return response.
                /// </summary>
                [JsonProperty("GRADE_CTRL_CODE")]
                public string GRADE_CTRL_CODE { get; set; }
            }
        }
    }
}
