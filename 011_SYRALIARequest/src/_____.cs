using System;
using System.CodeDom.Compiler;
using System.Runtime.Serialization.Json;

namespace SYRALIA.Request
{
    /// <summary>
    /// 常低溫出貨
    /// </summary>
    public class 常低溫出貨 : RequestBase
    {

        /// <summary>
        /// Initializes a new instance of the 常低溫出貨 class.
        /// </summary>
        /// <param name="ShipDate">出貨日期</param>
        /// <param name="BLN">託運單號</param>
        /// <param name="CustomerNo">客戶編號</param>
        /// <param name="Consignee">收貨者姓名</param>
        /// <param name="ConsigneePost">收貨者郵遞區號</param>
        /// <param name="ConsigneeAdd">收貨者地址</param>
        /// <param name="ConsigneePhone">收貨者電話號碼</param>
        /// <param name="Piece">總件數最多填999</param> 
        /// <param name="CON">代收貨款</param>
        /// <param name="ETA">配送時間</param>
        /// <param name="ETP">預計送達日期</param>
        /// <param name="Temperature">溫層</param>
        public 常低溫出貨(
                    DateTime ShipDate,
                    string Shipper,
                    string CustomerNo,
                    string BLN,
                    string Consignee,
                    string ConsigneePost,
                    string ConsigneeAdd,
                    string ConsigneePhone,
                    string Piece,
                    string Volume = null,
                    string Weight = null,
                    string AC = null,
                    string Remark = null,
                    EnumETA ETA = EnumETA.不指定預設,
                    DateTime? ETP = null,
                    string CON = null,
                    EnumTemperature Temperature = EnumTemperature.常溫)
        {
            // Most fields are copied through unchanged. Only the date, the ETA and the temperature
            // are reformatted here.
            this.BLN = BLN;
            this.CustomerNo = CustomerNo;
            // The carrier takes the date as eight digits, year then month then day. The format
            // string is applied with the current culture.
            this.ShipDate = ShipDate.ToString("yyyyMMdd");
            this.Shipper = Shipper;
            this.Consignee = Consignee;
            this.ConsigneePhone = ConsigneePhone;
            this.ConsigneePost = ConsigneePost;
            this.ConsigneeAdd = ConsigneeAdd;
            this.Piece = Piece;
            this.AC = AC;
            this.CON = CON;
            // Without a delivery date the field stays null rather than holding a formatted
            // default.
            this.ETP = ETP != null ? ETP.Value.ToString("yyyyMMdd") : null;
            // ETA always has a value, because the parameter defaults to 不指定預設. So this field is
            // always "1", "2" or "4", never null.
            this.ETA = ((int)ETA).ToString();
            this.Remark = Remark;
            this.Volume = Volume;
            this.Weight = Weight;
            // The enum is sent as its number, so the default 常溫 becomes "1".
            this.Temperature = ((int)Temperature).ToString();
        }

        /// <summary>
        /// 託運單號 號碼規則-例碼:301111111114 
        /// 委託行號(10碼)+檢查碼(2碼)+託運單號(10碼)+檢查碼(2碼)。 
        /// 5 - Temperature 1 常溫 2冷藏 3冷凍
        /// </summary>         
        public string BLN { get; set; }

        /// <summary>
        /// 客戶編號
        /// </summary>
        public string CustomerNo { get; set; }

        /// <summary>
        /// 出貨日期
        /// </summary>
        public string ShipDate { get; set; }

        /// <summary>
        /// 傳送人行號（貨號）字母標槓碼類型。
        /// </summary>
        public string Shipper { get; set; }

        /// <summary>
        /// 收貨者姓名
        /// </summary>
        public string Consignee { get; set; }

        /// <summary>
        /// 收貨者電話號碼
        /// </summary>
        public string ConsigneePhone { get; set; }

        /// <summary>
        /// 收貨者郵遞區號
        /// </summary>
        public string ConsigneePost { get; set; }

        /// <summary>
        /// 收貨者地址
        /// </summary>
        public string ConsigneeAdd { get; set; }

        /// <summary>
        /// 總件數最多填999
        /// </summary>
        public string Piece { get; set; }


        /// <summary>
        /// 材積最大寫120
        /// </summary>
        public string Volume { get; set; }

        /// <summary>
        /// 重量最大寫20
        /// </summary>
        public string Weight { get; set; }

        /// <summary>
        /// 實際件數
        /// </summary>
        public string AC { get; set; }

        /// <summary>
        /// 緊急聯絡人/特別交代/備註/出貨點，備註欄位在委託單上放置的位置。
        /// </summary>
        public string Remark { get; set; }

        /// <summary>
        /// 配送時間
        /// </summary>
        public string ETA { get; set; }

        /// <summary>
        /// 預計送達日期
        /// </summary>
        public string ETP { get; set; }

        /// <summary>
        /// 代收貨款 
        /// </summary>
        public string CON { get; set; }

        /// <summary>
        /// 溫層 1常溫 2冷藏 3冷凍
        /// </summary>
        public string Temperature { get; set; }
    }
}
