using System;

namespace ShopeeSdkV2.Models
{
    public class Core
    {
        /// <summary>
        /// Base for every request model; these three values are shared by all calls.
        /// </summary>
        public class Request
        {
            /// <summary>
            /// 合作夥伴ID。每個按需分配，END POINT URI 中合併公共參數
            /// </summary>
            public Int64 partner_id { get; set; }

            /// <summary>
            /// 商店唯一標識符。 將 shop_id 列入公共參數
            /// </summary>
            public Int64 shop_id { get; set; }

            /// <summary>
            /// 父帳戶的access_token或子帳戶的 access_token。將 access_token 列入公共參數
            /// </summary>
            public string access_token { get; set; }
        }
        /// <summary>
        /// Base for every response; check error and message before relying on the typed payload.
        /// </summary>
        public class Response
        {
            /// <summary>
            /// 客戶端請求 id，調試過程確定請求錯誤。
            /// </summary>
            public string request_id { get; set; }

            /// <summary>
            /// 錯誤屬性以指示請求是否成功。錯誤 ="無錯誤"表示成功
            /// </summary>
            public string error { get; set; }

            /// <summary>
            /// 具有特定訊息的屬性。消息  =" “表示成功
            /// </summary>
            public string message { get; set; }

            /// <summary>
            /// 如果存在非關鍵請求問題，此屬性將返回警告訊息。
            /// </summary>
            public string warning { get; set; }


        }

        /// <summary>
        /// Part 8.2 Get Access Token 取得授權码
        /// </summary>
        public class GetAccesstokenRequest : Request
        {
            /// <summary>
            /// 用于获取 access_token 的重定向中返回的授權代码
            /// </summary>
            public string code { get; set; }
            /// <summary>
            /// Optional; while it is null it can be told apart from a set ID.
            /// </summary>
            public long? main_account_id { get; set; }

        }

        /// <summary>
        /// Part 8.5 访问 Token ：給換取token物件
        /// </summary>
        public class AccessTokenResponse : Response
        {

            /// <summary>
            /// 用于刷新访问令牌的令牌。只有父帳戶可以獲取該令牌
            /// </summary>
            public string refresh_token { get; set; }

            /// <summary>
            /// access_token 通过Refresh Token链接获得并可以在 API 调用中使用的令牌。
            /// </summary>
            public string access_token { get; set; }

            /// <summary>
            /// 授權時間(秒數)，返回的access_token變更時間
            /// </summary>
            public long expire_in { get; set; }

            /// <summary>
            /// 授權的商戶ID
            /// </summary>
            public long[] merchant_id_list { get; set; }

            /// <summary>
            /// 授權的店鋪ID
            /// </summary>
            public long[] shop_id_list { get; set; }
        }

        /// <summary>
        /// Part 8.3 Refresh Access Token : 更新token物件
        /// </summary>
        public class RefreshAccessTokenRequest : Request
        {

            /// <summary>
            /// 用于新令牌的刷新令牌使用一次
            /// </summary>
            public string refresh_token { get; set; }

            /// <summary>
            /// 特定merchant_id，只在parent_account這個任務上使用
            /// </summary>
            public Int64? main_account_id { get; set; }
        }


        /// <summary>
        /// 貨運代號
        /// </summary>
        public enum LogisticEnum
        {
            /// <summary>
            /// Each name maps to a fixed numeric code, so changing a number changes which carrier
            /// is chosen.
            /// </summary>
            黑貓宅急便 = 30001,
            賣家宅配 = 39304,
            OKMart = 30008,
            中華郵政 = 39303,
            萊爾富 = 30007,
            統一711 = 30005,
            全家 = 30006 
        }
    }
}
