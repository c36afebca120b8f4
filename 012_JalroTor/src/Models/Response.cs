/*
 * Abstract base for all responses, holding entpPwd and the string array basicCheckMsgList.
 */
namespace JalroTor.Models
{
    public abstract class Response
    {
        public string entpPwd { get; set; }
        public string[] basicCheckMsgList { get; set; }
    }
}
