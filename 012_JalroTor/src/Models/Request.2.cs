/*
 * Holds the filter for an accounting order query. It is nested in Accounting.Order and extends the
 * abstract Models.Request, so it inherits loginInfo and must supply doAction. Every filter is a
 * plain string property. The nested enums hold numeric codes whose names match the delyGb,
 * delyGbType, giftYn and sendRecoverType filters.
 */
namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Order
        {
            public class Request : Models.Request
            {
                public override string doAction { get; }

                /// <summary>
                /// The values are set explicitly and out of order (1, 21, 6), so only the assigned
                /// numbers carry meaning, not the order of declaration.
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
                /// 非贈品 is 0, so it is the default value of an EnumGiftYn that was never assigned.
                /// </summary>
                public enum EnumGiftYn
                {
                    贈品 = 1,
                    非贈品 = 0,
                }

                /// <summary>
                /// 換貨出庫 is 0, so it is the default of an EnumSendRecoverType that was never
                /// assigned.
                /// </summary>
                public enum EnumSendRecoverType
                {
                    換貨出庫 = 0,
                    一般訂單 = 1,
                }

                /// <summary>
                /// Both date bounds are strings, so no date format is checked here and any text
                /// that is set is kept unchanged.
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
