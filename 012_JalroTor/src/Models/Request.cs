/*
 * Abstract base for every request. It pairs a doAction value, named doAction for Newtonsoft.Json,
 * with the loginInfo credentials that each derived request inherits.
 */
using Newtonsoft.Json;

namespace JalroTor.Models
{
    public abstract class Request
    {
        [JsonProperty("doAction")]
        public abstract string doAction { get; }

        public LoginInfo loginInfo { get; set; }

        public class LoginInfo
        {
            public string entpCode { get; set; }
            public string entpID { get; set; }
            public string entpPwd { get; set; }
            public string otpBackNo { get; set; }
        }
    }
}
