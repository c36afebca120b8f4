/*
 * Describes the category list reply as a flat list. Each entry points to its parent through
 * parent_category_id and flags whether it has children. A tree can be rebuilt by grouping entries
 * on that id.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetCategory
        {
            public class GetCategoryResponse : Response
            {
                public _Response response { get; set; }

                public class _Response
                {
                    public List<Category> category_list { get; set; }

                    public class Category
                    {
                        public long category_id { get; set; }
                        public long parent_category_id { get; set; }
                        public string original_category_name { get; set; }
                        public string display_category_name { get; set; }
                        public bool has_children { get; set; }
                    }
                }
            }
        }
    }
}
