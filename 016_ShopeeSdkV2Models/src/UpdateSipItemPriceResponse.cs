/*
 * An empty Response subclass; it adds no members of its own.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateSipItemPrice
        {
            public class UpdateSipItemPriceResponse : Response { }
        }
    }
}
