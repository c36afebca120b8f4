/*
 * Codes for how card data was entered, written as a two-character field.
 */
namespace ZalveTo {
    /// <summary>
    /// 交易輸入模式列舉
    /// </summary>
    public enum EntryModeEnum {
        ManualKeyIn = 1,
        SwipeCard = 2,
        InsertCard = 5,
        WaveCard = 7,
        Fallback = 0
    }
}
