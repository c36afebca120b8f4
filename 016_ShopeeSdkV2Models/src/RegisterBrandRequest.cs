/*
 * Holds the data for registering a brand. A name, a list of category ids, a ProductImage with
 * image ids and a country string are required. Logo ids, website, description and extra notes
 * default to null. The constructor stores each argument as it is.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class RegisterBrand
        {
            public class RegisterBrandRequest : Request
            {
                /// <summary>
                /// app_logo_image_id and pc_logo_image_id are both strings and sit apart in the
                /// parameter list, so pass them by name to avoid swapping them.
                /// </summary>
                public RegisterBrandRequest(
                    string original_brand_name,
                    List<long> category_list,
                    ProductImage product_image,
                    string brand_country,
                    string app_logo_image_id = null,
                    string brand_website = null,
                    string brand_description = null,
                    string additional_information = null,
                    string pc_logo_image_id = null
                ) 
                {
                    this.original_brand_name = original_brand_name;
                    this.category_list = category_list;
                    this.product_image = product_image;
                    this.app_logo_image_id = app_logo_image_id;
                    this.brand_website = brand_website;
                    this.brand_description = brand_description;
                    this.additional_information = additional_information;
                    this.pc_logo_image_id = pc_logo_image_id;
                    this.brand_country = brand_country;
                }

                public string original_brand_name { get; set; }

                public List<long> category_list { get; set; }

                public ProductImage product_image { get; set; }

                public string app_logo_image_id { get; set; }

                public string brand_website { get; set; }

                public string brand_description { get; set; }

                public string additional_information { get; set; }
                
                public string pc_logo_image_id { get; set; }
                
                public string brand_country { get; set; }

                /// <summary>
                /// ProductImage has only a parameterless constructor, so image_id_list starts null
                /// and must be set, for example new ProductImage { image_id_list = new
                /// List&lt;string&gt; { id } }.
                /// </summary>
                public class ProductImage
                {
                    public ProductImage() {}

                    public List<string> image_id_list { get; set; }
                }
            }
        }
    }
}
