/*
 * Card brand codes 1 to 8, each fitting the one-character card type field.
 */
namespace ZalveTo {
    /// <summary>
    /// 卡片類別列舉
    /// </summary>
    public enum CardTypeEnum {
        VISA = 1,
        MASTERCARD = 2,
        JCB = 3,
        UCARD = 4,
        DINER = 5,
        AE = 6,
        SMARTPAY = 7,
        CUP = 8
    }
}
