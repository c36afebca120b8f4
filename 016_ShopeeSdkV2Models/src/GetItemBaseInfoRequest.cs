/*
 * Turns a list of item ids into one comma-separated string at construction, and takes two optional
 * nullable flags for tax info and complaint policy.
 */
using System.Collections.Generic;
using ShopeeSdkV2.Core;

namespace ShopeeSdkV2.Models
{
    public partial class Product
    {
        public partial class GetItemBaseInfo
        {
            public class GetItemBaseInfoRequest : Request
            {
                public GetItemBaseInfoRequest(
                    List<long> item_id_list,
                    bool? need_tax_info = null,
                    bool? need_complaint_policy = null
                )
                {
                    // string.Join keeps list order, for example [101, 202] becomes "101,202". A
                    // null list throws ArgumentNullException here.
                    this.item_id_list = string.Join(",", item_id_list);
                    this.need_tax_info = need_tax_info;
                    this.need_complaint_policy = need_complaint_policy;
                }

                public string item_id_list { get; set; }
                public bool? need_tax_info { get; set; }
                public bool? need_complaint_policy { get; set; }
            }
        }
    }
}
