/*
 * An empty Response subclass with nothing beyond its inherited members.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class UpdateModel
        {
            public class UpdateModelResponse : Response {}
        }
    }
}
