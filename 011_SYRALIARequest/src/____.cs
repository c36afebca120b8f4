using System.CodeDom.Compiler;

namespace SYRALIA.Request
{
    /// <summary>
    /// 常溫取件
    /// </summary>
    public class 常溫取件 : RequestBase
    {

        /// <summary>
        /// Initializes a new instance of the 常溫取件 class.
        /// </summary>
        /// <param name="BLN">託運單號</param>
        /// <param name="CustomerNo">客戶編號</param>
        /// <param name="Consignee">收貨者姓名</param>
        /// <param name="ConsigneeTel1">收貨者電話號碼(第一支電話)</param> 
        /// <param name="ConsigneePost">收貨者郵遞區號</param> 
        /// <param name="ConsigneeAdd">收貨者地址</param> 
        /// <param name="Shipper">發件人姓名</param> 
        /// <param name="ShipperTel1">發件人電話號碼(第一支電話)</param> 
        /// <param name="ShipperPost">發件人郵遞區號</param> 
        /// <param name="ShipperAdd">發件人地址</param> 
        /// <param name="ConsigneeTel2">收貨者電話號碼(第二支電話)</param> 
        /// <param name="ShipperTel2">發件人電話號碼(第二支電話)</param>
        /// <param name="Volume">材積</param> 
        /// <param name="Weight">重量</param> 
        /// <param name="Remark">緊急聯絡人/特別交代/備註/出貨點</param> 
        /// <param name="Piece">件數</param> 
        public 常溫取件(
                string BLN,
                string CustomerNo,
                string Consignee,
                string ConsigneeTel1,
                string ConsigneeAdd,
                string ConsigneePost,
                string Shipper,
                string ShipperTel1,
                string ShipperPost,
                string ShipperAdd,
                int Piece,
                string PickupNo = null,
                string ConsigneeTel2 = null,
                string ShipperTel2 = null,
                int? Volume = null,
                int? Weight = null,
                string Remark = null
            )
        {
            // This constructor does no reformatting beyond turning the numbers into text.
            this.BLN = BLN;
            this.PickupNo = PickupNo;
            this.CustomerNo = CustomerNo;
            this.Consignee = Consignee;
            this.ConsigneeTel1 = ConsigneeTel1;
            this.ConsigneeTel2 = ConsigneeTel2;
            this.ConsigneeAdd = ConsigneeAdd;
            this.ConsigneePost = ConsigneePost;
            this.Shipper = Shipper;
            this.ShipperTel1 = ShipperTel1;
            this.ShipperTel2 = ShipperTel2;
            this.ShipperPost = ShipperPost;
            this.ShipperAdd = ShipperAdd;
            // Calling ToString on a nullable int with no value gives an empty string, not null. So
            // Volume and Weight are never null, even when the argument is omitted.
            this.Volume = Volume.ToString();
            this.Weight = Weight.ToString();
            this.Remark = Remark;
            // Piece is a non-nullable int, so it always produces digits. A negative or zero count
            // is passed through as given.
            this.Piece = Piece.ToString();
        }

        /// <summary>
        /// 托运单号 号码规则-例码:301111111114 
        /// 委托行号(10码)+检查码(2码)+托运单号(10码)+检查码(2码)。 
        /// 5 - Temperature 1 常温 2冷藏 3冷冻
        /// </summary>
        public string BLN { get; set; }

        /// <summary>
        /// 取件单号
        /// </summary>
        public string PickupNo { get; set; }

        /// <summary>
        /// 客户编号
        /// </summary>
        public string CustomerNo { get; set; }

        /// <summary>
        /// 收货者姓名
        /// </summary>
        public string Consignee { get; set; }


        /// <summary>
        /// 收货者电话号码(第一支电话)
        /// </summary>
        public string ConsigneeTel1 { get; set; }

        /// <summary>
        /// 收货者电话号码(第二支电话)
        /// </summary>
        public string ConsigneeTel2 { get; set; }

        /// <summary>
        /// 收货者郵遞區號
        /// </summary>
        public string ConsigneePost { get; set; }

        /// <summary>
        /// 收貨者地址
        /// </summary>
        public string ConsigneeAdd { get; set; }

        /// <summary>
        /// 發貨者姓名
        /// </summary>
        public string Shipper { get; set; }

        /// <summary>
        /// 發貨者電話號碼(第一支電話)
        /// </summary>
        public string ShipperTel1 { get; set; }

        /// <summary>
        /// 發貨者電話號碼(第二支電話)
        /// </summary>
        public string ShipperTel2 { get; set; }

        /// <summary>
        /// 發貨者郵遞區號
        /// </summary>
        public string ShipperPost { get; set; }

        /// <summary>
        /// 發貨者地址
        /// </summary>
        public string ShipperAdd { get; set; }

        /// <summary>
        /// 材積
        /// </summary>
        public string Volume { get; set; }

        /// <summary>
        /// 重量
        /// </summary>
        public string Weight { get; set; }

        /// <summary>
        /// 緊急聯絡人/特別交代/備註/出貨點
        /// </summary>
        public string Remark { get; set; }

        /// <summary>
        /// 件數
        /// </summary>
        public string Piece { get; set; }
    }
}
