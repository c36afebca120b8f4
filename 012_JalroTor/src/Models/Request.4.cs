/*
 * Holds the filter for an accounting retention query, nested in Accounting.Retention and derived
 * from Models.Request. It drops the gift and send-recover filters found in the Order and Return
 * requests and keeps only the two delivery enums.
 */
namespace JalroTor.Models
{
    public partial class Accounting
    {
        public partial class Retention
        {
            public class Request : Models.Request
            {
                public override string doAction { get; }

                /// <summary>
                /// The explicit codes 1, 21 and 6 are not sequential, so only these assigned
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
                /// This single string replaces the fromDate and toDate pair used by the Order and
                /// Return requests.
                /// </summary>
                public string purchaseMon { get; set; }
                public string goodsCode { get; set; }
                public string delyGbType { get; set; }
                public string delyGb { get; set; }
                public string orderNo { get; set; }
                public string orderG { get; set; }
                public string orderD { get; set; }
                public string orderW { get; set; }
            }
        }
    }
}
