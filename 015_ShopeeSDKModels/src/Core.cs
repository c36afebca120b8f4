namespace ShopeeSDK.Core
{
    /// <summary>
    /// Base for every v1 request model: the values every call carries.
    /// </summary>
    public class Request
    {
        public long partner_id { get; set; }
        public long shopid { get; set; }
        public long timestamp { get; set; }
    }

    /// <summary>
    /// Base for every v1 response: error and msg are set when the call failed.
    /// </summary>
    public class Response
    {
        public string request_id { get; set; }
        public string error { get; set; }
        public string msg { get; set; }
    }
}
