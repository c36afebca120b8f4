namespace SYRALIA.Request
{
    /// <summary>
    /// Shared base for the request models. It only carries the enums whose numeric values the
    /// constructors turn into the carrier's text codes, so changing a value changes the code that
    /// is sent.
    /// </summary>
    public class RequestBase
    {
        /// <summary>
        /// 送達時間
        /// </summary>
        public enum EnumETA
        {
            //ETA 手動改為enum
            /// <summary>
            /// 上午08到12
            /// </summary>
            上午08到12 = 1,
            /// <summary>
            /// 下午14到19
            /// </summary>
            下午14到19 = 2,
            /// <summary>
            /// 不指定預設
            /// </summary>
            不指定預設 = 4
        }

        /// <summary>
        /// 貨物規格
        /// </summary>
        public enum EnumSpecification
        {
            /// <summary>
            /// The values run 1 to 4. The constructors left-pad them to four digits, so _60CM is
            /// sent as "0001" and _150CM as "0004".
            /// </summary>
            _60CM = 1,
            _90CM,
            _120CM,
            _150CM
        }
        
        /// <summary>
        /// Implicit numbering gives 常溫=1, 低溫冷藏=2, 低溫冷凍=3. These match the 1/2/3 temperature digits
        /// described on the Temperature properties.
        /// </summary>
        public enum EnumTemperature
        {
            /// <summary>
            /// Temperature  單號溫層有帶4者改成單號溫層，則不需填寫本欄位
            /// </summary>
            常溫 = 1,
            低溫冷藏,
            低溫冷凍
        }
        
        /// <summary>
        /// 付款類型
        /// </summary>
        public enum EnumPaymentType
        {
            /// <summary>
            /// The values are 0 and 1 and are sent unpadded. Reordering the members would swap the
            /// two payment codes.
            /// </summary>
            到付 = 0,
            現收
        }

        /// <summary>
        /// 註明同縣市限定為:00-市內、01-外縣市、02-離島
        /// </summary>
        public enum EnumCityType
        {
            /// <summary>
            /// Implicit numbering starts at 0. After two-digit padding this gives "00", "01" and
            /// "02", which matches the codes in the summary above.
            /// </summary>
            同縣市,
            外縣市,
            離島
        }

        /// <summary>
        /// 取貨時間
        /// </summary>
        public enum EnumPickTime
        {
            /// <summary>
            /// The values are 1 to 4 and are sent as a single digit. 不指定 is 4 only because it
            /// follows the other three.
            /// </summary>
            上午 = 1,
            下午,
            晚上,
            不指定
        }
    }
}
