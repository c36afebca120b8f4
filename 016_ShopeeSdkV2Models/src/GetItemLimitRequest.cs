/*
 * Defines a request with no members of its own, built through an empty public constructor.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemLimit
        {
            public class GetItemLimitRequest : Request
            {
                public GetItemLimitRequest() { }
            }
        }
    }
}
