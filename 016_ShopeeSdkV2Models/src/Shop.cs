/*
 * Models the shop info call: the request adds nothing to the common partner, shop and token
 * fields, and the response puts the shop details beside the common error fields.
 */
namespace ShopeeSdkV2.Models
{
    public class Shop
    {
        public class GetShopInfoRequest : Core.Request
        {
        }

        public class GetShopInfoResponse : Core.Response
        {
            public string shop_name { get; set; }
            public string region { get; set; }
            public string status { get; set; }
            public bool is_sip { get; set; }             //是否為SIP店铺
            public bool is_cb { get; set; }              //是否為跨境賣家
            public bool is_cnsc { get; set; }            //是否為approved CNSC 賣家
            public int auth_time { get; set; }           //授權時間
            public int expire_time { get; set; }         //過期時間

        }
    }
}
