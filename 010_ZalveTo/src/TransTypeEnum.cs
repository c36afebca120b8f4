/*
 * Transaction and command codes, all at most two digits, written zero-padded in two characters, so
 * SALE becomes 01.
 */
namespace ZalveTo {
    /// <summary>
    /// 交易類別列舉
    /// </summary>
    public enum TransTypeEnum {
        SALE = 1,
        REFUND = 2,
        INST_SALE = 3,
        INST_REFUND = 4,
        REDEEM = 5,
        REDEEM_REFUND = 6,
        VOID = 30,
        Settle = 50,
        Get_PAN = 60,
        SALE2 = 62,
        終止交易 = 70,
        Echo_Test = 80,
        Reboot = 81,
        Terminate = 82
    }
}
