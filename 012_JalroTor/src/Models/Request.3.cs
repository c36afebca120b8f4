/*
 * Holds the filter for an accounting return query. It is nested in Accounting.Return and extends
 * Models.Request, so it inherits loginInfo and must supply doAction. Its filter properties and
 * nested enums match the Accounting.Order request member for member. Every filter is kept as a
 * string, and each enum holds the numeric codes named after one of those filters.
 */
namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Return
        {
            public class Request : Models.Request
            {
                public override string doAction { get; }

                /// <summary>
                /// The values are explicit and out of order (1, 21, 6), so only the assigned
                /// numbers carry meaning.
                /// </summary>
                public enum EnumDelyGb
                {
                    廠商配送 = 1,
                    超商取貨 = 21,
                    第三方貨運 = 6,
                }

                public enum EnumDelyGbType
                {
                    全部 = 1,
                    訂單 = 2,
                    寄倉訂單 = 3,
                }

                /// <summary>
                /// 非贈品 is 0, which makes it the default of an EnumGiftYn that was never assigned.
                /// </summary>
                public enum EnumGiftYn
                {
                    贈品 = 1,
                    非贈品 = 0,
                }

                /// <summary>
                /// 換貨出庫 is 0, which makes it the default of an EnumSendRecoverType that was never
                /// assigned.
                /// </summary>
                public enum EnumSendRecoverType
                {
                    換貨出庫 = 0,
                    一般訂單 = 1,
                }

                /// <summary>
                /// The date bounds are free text, and nothing here checks their format or their
                /// order.
                /// </summary>
                public string fromDate { get; set; }
                public string toDate { get; set; }
                public string goodsCode { get; set; }
                public string delyGbType { get; set; }
                public string delyGb { get; set; }
                public string orderNo { get; set; }
                public string orderG { get; set; }
                public string orderD { get; set; }
                public string orderW { get; set; }
                public string giftYn { get; set; }
                public string sendRecoverType { get; set; }
            }
        }
    }
}
