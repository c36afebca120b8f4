/*
 * Transaction result codes, written as two zero-padded digits right-aligned in four characters, so
 * 6 becomes "  06".
 */
namespace ZalveTo {
    /// <summary>
    /// 交易回應類別列舉
    /// </summary>
    public enum ResponseCodeEnum {
        Approved = 0,
        Error = 1,
        CallBankReferral = 2,
        TimeOut = 3,
        使用者取消 = 6,
        資料長度錯誤 = 7,
        Fallback = 11,
        插卡失敗 = 12,
        刷卡失敗 = 13,
        感應失敗 = 14,
        Twotap = 15,
        請改插晶片卡 = 16,
        晶片卡還在刷卡機晶片卡槽 = 17,
        線路不良 = 18,
        讀晶片卡失敗 = 19
    }
}
