/*
 * Describes the registration reply: the new brand id and the name as stored. The id is a long,
 * like Brand.brand_id in the item request classes.
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class RegisterBrand
        {
            public class RegisterBrandResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public long brand_id { get; set; }
                    public string original_brand_name { get; set; }
                }
            }
        }
    }
}
