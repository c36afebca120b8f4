namespace ShopeeSdkV2.Core
{
    /// <summary>
    /// The base the request models name: the shared partner, shop and token values of Models.Core.Request.
    /// </summary>
    public class Request : Models.Core.Request { }

    /// <summary>
    /// The base the response models name: request_id, error, message and warning of Models.Core.Response.
    /// </summary>
    public class Response : Models.Core.Response { }
}
