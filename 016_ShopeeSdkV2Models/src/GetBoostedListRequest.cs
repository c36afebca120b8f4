/*
 * Defines a request with no members of its own and an empty public constructor.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetBoostedList
        {
            public class GetBoostedListRequest : Request
            {
                public GetBoostedListRequest(){}
            }
        }
    }
}
