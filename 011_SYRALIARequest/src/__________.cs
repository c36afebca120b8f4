using System;
using System.CodeDom.Compiler;

namespace SYRALIA.Request
{
    /// <summary>
    /// 跨境與平台型客戶出貨
    /// </summary>
    public class 跨境與平台型客戶出貨 : RequestBase
    {

        /// <summary>
        /// Initializes a new instance of the 跨境與平台型客戶出貨 class.
        /// </summary>
        /// <param name="ShipDate">出貨日期</param>
        /// <param name="CustomerNo">客戶編號</param>
        /// <param name="Consignee">收貨者姓名</param>
        /// <param name="ConsigneePost">收貨者郵遞區號</param>
        /// <param name="ConsigneeAdd">收貨者地址</param>
        /// <param name="ConsigneePhone">收貨者電話</param>
        /// <param name="BLN">託運單號</param>
        /// <param name="Weight">重量</param>
        /// <param name="Volume">材積</param>
        /// <param name="Shipper">發件人</param>
        /// <param name="ShipperPost">發件人郵遞區號</param>
        /// <param name="ShipperAdd">發件人地址</param>
        /// <param name="ShipperTel">發件人電話</param>
        /// <param name="CON">代收貨款</param>
        /// <param name="AC">件數</param>
        /// <param name="PickupTime">取貨時間</param>
        /// <param name="ETA">預估配達時間</param>
        /// <param name="Remark">備註</param>
        /// <param name="Temperature">溫層</param>
        /// <param name="DeclaredValue">代收時擴增一個欄位需寫入商品總價</param>
        /// <param name="SpecialService">代收時多一個代表是特別服務的欄位目前只有1表示需要特別服務</param>
        /// <param name="StationEnable">台灣全區配達1是偏遠 0是正常</param>
        /// <param name="Receipt">單據類別1 為非現1為代收貨款無收據 2為收據 3為統一發票</param>
        /// <param name="Holidayld">假日配送1-假日及時配 2-超值假日速達 3-假日速專員配 4-豆腐快送6假日配送</param>
        /// <param name="Memberld">統一編號</param>
        /// <param name="BoxNumber">箱數</param>
        /// <param name="IsValuable">是否貴重物品</param>
        /// <param name="CityType">內外島類型 00為同縣市 01為外縣市和02為離島</param>
        /// <param name="Specification">規格</param>
        /// <param name="BoxSize">箱型尺寸60*40*25(公分)</param>
        /// <param name="DailyDelyld">當天配及當天件</param>
        /// <param name="PaymentType">付款類型-0 到付 1 付現</param>
        /// <param name="ETP">預計送達日期</param>
        public 跨境與平台型客戶出貨(
            DateTime ShipDate,
            string CustomerNo,
            string Consignee,
            string ConsigneePost,
            string ConsigneeAdd,
            string ConsigneePhone,
            string BLN,
            string Shipper,
            string ShipperPost,
            string ShipperAdd,
            string ShipperTel,
            EnumTemperature Temperature,
            int? Weight = null,
            int? Volume = null,
            string CON = null,
            int? AC = null,
            EnumPickTime? PickupTime = null,
            EnumETA? ETA = null,
            string Remark = null,
            int? DeclaredValue = null,
            bool? SpecialService = null,
            bool? StationEnable = null,
            int? Receipt = null,
            bool? Holidayld = null,
            string Memberld = null,
            string BoxNumber = null,
            bool? IsValuable = null,
            EnumCityType? CityType = null,
            EnumSpecification? Specification = null,
            string BoxSize = null,
            bool? DailyDelyld = null,
            EnumPaymentType? PaymentType = null,
            DateTime? ETP = null
            )
        {
            // Unlike the change request, this constructor takes a DateTime and formats it to eight
            // digits here.
            this.ShipDate = ShipDate.ToString("yyyyMMdd");
            this.CustomerNo = CustomerNo;
            this.Consignee = Consignee;
            this.ConsigneePost = ConsigneePost;
            this.ConsigneeAdd = ConsigneeAdd;
            this.ConsigneePhone = ConsigneePhone;
            this.BLN = BLN;
            // Weight and Volume use a plain ToString on nullable ints, so a missing value gives an
            // empty string. AC and DeclaredValue are null-checked first and stay null instead.
            this.Weight = Weight.ToString();
            this.Volume = Volume.ToString();
            this.Shipper = Shipper;
            this.ShipperPost = ShipperPost;
            this.ShipperAdd = ShipperAdd;
            this.ShipperTel = ShipperTel;
            this.CON = CON;
            this.AC = AC is null ? null : AC.ToString();
            // The cast to int is only reached when a value is present. Casting an empty nullable
            // enum would throw.
            this.PickupTime = PickupTime != null ? ((int)PickupTime).ToString() : null;
            this.ETA = ETA != null ? ((int)ETA).ToString() : null;
            this.Remark = Remark;
            // Temperature is not nullable here, so this field is always "1", "2" or "3".
            this.Temperature = ((int)Temperature).ToString();
            this.DeclaredValue = DeclaredValue is null ? null : DeclaredValue.ToString();
            // Only true produces "1". Both false and null leave the field null, so "0" is never
            // sent.
            this.SpecialService = SpecialService is null ? null : SpecialService == true ? "1" : null;
            // The same rule applies here: true gives "1", while false and null give null.
            this.StationEnable = StationEnable is null ? null : StationEnable == true ? "1" : null;
            this.Receipt = Receipt is null ? null : Receipt.ToString();
            // True is sent as the fixed code "6". No other holiday option can be chosen through
            // this bool.
            this.Holidayld = Holidayld is null ? null : Holidayld == true ? "6" : null;
            this.Memberld = Memberld;
            this.BoxNumber = BoxNumber;
            // True gives "1". False and null both give null.
            this.IsValuable = IsValuable is null ? null : IsValuable == true ? "1" : null;
            // The code is padded to two digits, so 同縣市 (0) is sent as "00" rather than "0".
            this.CityType = CityType is null ? null : ((int)CityType).ToString().PadLeft(2, '0');
            // The code is padded to four digits, for example _90CM (2) becomes "0002".
            this.Specification = Specification is null ? null : ((int)Specification).ToString().PadLeft(4, '0');
            this.BoxSize = BoxSize;
            // This is the only flag where false is sent explicitly, as "N". Null still leaves the
            // field unset.
            this.DailyDelyld = DailyDelyld is null ? null : DailyDelyld == true ? "Y" : "N";
            // 到付 becomes "0". A null payment type leaves the field null rather than defaulting to
            // 0.
            this.PaymentType = PaymentType is null ? null : ((int)PaymentType).ToString();
            // The delivery date uses the same eight-digit format as ShipDate and stays null when
            // omitted.
            this.ETP = ETP != null ? ETP.Value.ToString("yyyyMMdd") : null;
        }

        /// <summary>
        /// 出貨日期
        /// </summary>
        public string ShipDate { get; set; }

        /// <summary>
        /// 客戶編號
        /// </summary>
        public string CustomerNo { get; set; }

        /// <summary>
        /// 收貨者姓名
        /// </summary>
        public string Consignee { get; set; }

        /// <summary>
        /// 收貨者郵遞區號
        /// </summary>
        public string ConsigneePost { get; set; }

        /// <summary>
        /// 收貨者地址
        /// </summary>
        public string ConsigneeAdd { get; set; }

        /// <summary>
        /// 收貨者電話
        /// </summary>
        public string ConsigneePhone { get; set; }

        /// <summary>
        /// 託運單號
        /// </summary>
        public string BLN { get; set; }

        /// <summary>
        /// 重量
        /// </summary>
        public string Weight { get; set; }

        /// <summary>
        /// 材積
        /// </summary>
        public string Volume { get; set; }

        /// <summary>
        /// 發件人
        /// </summary>
        public string Shipper { get; set; }

        /// <summary>
        /// 發件人郵遞區號
        /// </summary>
        public string ShipperPost { get; set; }

        /// <summary>
        /// 發件人地址
        /// </summary>
        public string ShipperAdd { get; set; }

        /// <summary>
        /// 發件人電話
        /// </summary>
        public string ShipperTel { get; set; }

        /// <summary>
        /// 代收貨款
        /// </summary>
        public string CON { get; set; }

        /// <summary>
        /// 件數
        /// </summary>
        public string AC { get; set; }


        /// <summary>
        /// 取貨時間
        /// </summary>
        public string PickupTime { get; set; }

        /// <summary>
        /// 預估配達時間
        /// </summary>
        public string ETA { get; set; }

        /// <summary>
        /// 備註
        /// </summary>
        public string Remark { get; set; }

        /// <summary>
        /// 溫層
        /// </summary>
        public string Temperature { get; set; }

        /// <summary>
        /// 代收時擴增一個欄位需寫入商品總價
        /// </summary>
        public string DeclaredValue { get; set; }

        /// <summary>
        /// 代收時多一個代表是特別服務的欄位目前只有1表示需要特別服務
        /// </summary>
        public string SpecialService { get; set; }

        /// <summary>
        /// 台灣全區配達1是偏遠 0是正常
        /// </summary>
        public string StationEnable { get; set; }

        /// <summary>
        /// 單據類別1 為非現1為代收貨款無收據 2為收據 3為統一發票
        /// </summary>
        public string Receipt { get; set; }

        /// <summary>
        /// 假日配送1-假日及時配 2-超值假日速達 3-假日速專員配 4-豆腐快送6假日配送
        /// </summary>
        public string Holidayld { get; set; }

        /// <summary>
        /// 統一編號
        /// </summary>
        public string Memberld { get; set; }

        /// <summary>
        /// 箱數
        /// </summary>
        public string BoxNumber { get; set; }

        /// <summary>
        /// 是否貴重物品
        /// </summary>
        public string IsValuable { get; set; }

        /// <summary>
        /// 內外島類型 00為同縣市 01為外縣市和02為離島
        /// </summary>
        public string CityType { get; set; }

        /// <summary>
        /// 規格
        /// </summary>
        public string Specification { get; set; }

        /// <summary>
        /// 箱型尺寸60*40*25(公分)
        /// </summary>
        public string BoxSize { get; set; }

        /// <summary>
        /// 當天配及當天件
        /// </summary>
        public string DailyDelyld { get; set; }

        /// <summary>
        /// 付款類型-0 到付 1 付現
        /// </summary>
        public string PaymentType { get; set; }

        /// <summary>
        /// 預計送達日期
        /// </summary>
        public string ETP { get; set; }
        
    }
}
