/*
 * Builds a paged item list query from a list of status enum values, an offset, a page size and an
 * optional update-time window.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemList
        {
            public class GetItemListRequest : Request
            {
                public GetItemListRequest(List<EnumItemStatus> item_status, long offset = 0, long page_size = 100, long? update_time_from = null, long? update_time_to = null)
                {
                    this.offset = offset;
                    this.page_size = page_size;
                    this.update_time_from = update_time_from;
                    // If update_time_to is not given, the constructor sets it from DateTime.Now
                    // through the ToTimeStamp extension, so it is never null after construction.
                    // update_time_from may stay null.
                    this.update_time_to = update_time_to ?? DateTime.Now.ToTimeStamp();
                    // Statuses are sent as enum names, for example [NORMAL, UNLIST] becomes
                    // ["NORMAL", "UNLIST"], and their numbers are not used. A null list throws
                    // ArgumentNullException.
                    this.item_status = item_status.Select(a => a.ToString()).ToArray();
                }

                public long offset { get; set; }
                public long page_size { get; set; }
                public long? update_time_from { get; set; }
                public long? update_time_to { get; set; }
                public string[] item_status { get; set; }
            }

            public enum EnumItemStatus
            {
                NORMAL = 0,
                BANNED = 1,
                DELETED = 2,
                UNLIST = 3
            }
        }
    }
}
