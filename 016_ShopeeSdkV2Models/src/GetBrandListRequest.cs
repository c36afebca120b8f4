/*
 * Holds paging and filter values for a brand list call. page_size, category_id and status are
 * required, offset starts at 0 and language defaults to "zh-hant".
 */
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetBrandList
        {
            public class GetBrandListRequest : Request
            {
                public GetBrandListRequest(long page_size, long category_id, long status, long offset = 0, string language= "zh-hant")
                {
                    this.offset = offset;
                    this.page_size = page_size;
                    this.category_id = category_id;
                    this.status = status;
                    this.language = language;
                }

                /// <summary>
                /// To read a later page, set offset from GetBrandListResponse.next_offset. That
                /// value is long?, so take its value first.
                /// </summary>
                public long offset { get; set; }
                public long page_size { get; set; }
                public long category_id { get; set; }
                public long status { get; set; }
                public string language { get; set; }

            }
        }
    }
}
