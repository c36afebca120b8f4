/*
 * Host codes 0 to 5, written zero-padded as two digits.
 */
namespace ZalveTo {
    /// <summary>
    /// 主機代碼列舉
    /// </summary>
    public enum HostIDEnum {
        DiscoverCard = 0,
        美國運通 = 1,
        第一銀行 = 2,
        SmartPay = 3,
        分期付款 = 4,
        紅利 = 5
    }
}
