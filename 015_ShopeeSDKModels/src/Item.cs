/*
 * Defines plain data shapes for item-related calls, grouped as nested classes of Item. Every
 * request type derives from Core.Request and every response type from Core.Response. None of the
 * types has behaviour: every member is an auto-property with a public getter and setter. Callers
 * fill requests in before sending, and whatever reads a reply fills the responses in. Nullable
 * value types mark fields that can stay unset as null, while non-nullable ones fall back to 0 or
 * false. Helper classes with the same name in different outer types, such as Logistic or
 * Variation, are distinct types and are not interchangeable.
 */
using System;
using System.Collections.Generic;

namespace ShopeeSDK.Models
{
    /// <summary>
    /// Item has no members of its own and serves only as an enclosing scope, so outside code names
    /// these types as Item.AddRequest, Item.GetItemDetailResponse and so on. Several nested classes
    /// declare their own inner class also named Item. Inside those bodies the name Item means the
    /// inner class, not this one.
    /// </summary>
    public class Item
	{

        public class GetCategoriesRequest : Core.Request {

            /// <summary>
            /// A string, so leaving it unset gives null rather than an empty string.
            /// </summary>
            public string language { get; set; }
		}

		/// <summary>
		/// category_id is a non-nullable long and stays 0 unless set. is_cb is a bool?, so it can
		/// be left null instead of being sent as false.
		/// </summary>
		public class GetAttributesRequest : Core.Request {
			public long category_id { get; set; }
			public string language { get; set; }
			public string country { get; set; }
			public bool? is_cb { get; set; }
		}


		/// <summary>
		/// Carries the fields for creating one item. Its nested Image, Attribute, Logistic and
		/// Wholesale types belong to this request only. They cannot be passed where
		/// UpdateItemRequest's same-named types are expected without copying field by field.
		/// </summary>
		public class AddRequest : Core.Request {

			public class Image {
				public string url { get; set; }
			}

			public class Attribute {
				public long attributes_id { get; set; }
				public string value { get; set; }
			}

			/// <summary>
			/// logistic_id and enabled always hold a value, 0 and false by default, whereas
			/// shipping_fee, size_id and is_free are nullable and stay null unless set.
			/// </summary>
			public class Logistic {
				public long logistic_id { get; set; }
				public bool enabled { get; set; }
				public float? shipping_fee { get; set; }
				public long? size_id { get; set; }
                public bool? is_free { get; set; }
			}

			/// <summary>
			/// Each entry pairs an int range from min to max with a float unit_price. The class
			/// itself does not check that min is at most max, or that entries do not overlap.
			/// </summary>
			public class Wholesale {
				public int min { get; set; }
				public int max { get; set; }
				public float unit_price { get; set; }
			}

			public long category_id { get; set; }
			public string name { get; set; }
			public string description { get; set; }
			/// <summary>
			/// price and weight are single-precision floats, so a value such as 19.99 is stored as
			/// the nearest float, not exactly.
			/// </summary>
			public float price { get; set; }
			public int stock { get; set; }
			public string item_sku { get; set; }
			/// <summary>
			/// The three lists are reference types and stay null until assigned, so code adding
			/// entries must create the list first.
			/// </summary>
			public List<Image> images { get; set; }
			public List<Attribute> attributes { get; set; }
			public List<Logistic> logistics { get; set; }
			public float weight { get; set; }
			/// <summary>
			/// The package dimensions and days_to_ship are int?, so each can be left null on its
			/// own. The non-nullable stock and weight default to 0 instead.
			/// </summary>
			public int? package_length { get; set; }
			public int? package_width { get; set; }
			public int? package_height { get; set; }
			public int? days_to_ship { get; set; }
			public List<Wholesale> wholesales { get; set; }
			public string size_chart { get; set; }
			public string condition { get; set; }
			public string status { get; set; }
			/// <summary>
			/// is_pre_order is bool?, so null, false and true are three distinct states.
			/// </summary>
			public bool? is_pre_order { get; set; }
		}

		/// <summary>
		/// item_id is a non-nullable long and is 0 if never assigned.
		/// </summary>
		public class DeleteRequest : Core.Request {
			public long item_id { get; set; }
		}

		/// <summary>
		/// One request can cover several items, each with its own unlist flag, through the nested
		/// Item type declared here.
		/// </summary>
		public class UnlistItemRequest : Core.Request {

			public class Item {
				public long item_id { get; set; }
				public bool unlist { get; set; }
			}

			/// <summary>
			/// Within this class List&lt;Item&gt; resolves to UnlistItemRequest.Item, not the
			/// enclosing Item container.
			/// </summary>
			public List<Item> items { get; set; }
		}

		/// <summary>
		/// Int32 and Int64 are the same types as int and long, so stock and item_id behave like the
		/// int and long fields elsewhere in this file.
		/// </summary>
		public class AddVariationsRequest : Core.Request {
			public class Variation {
				public string name { get; set; }
				public Int32 stock { get; set; }
				public float price { get; set; }
				public string variation_sku { get; set; }
			}

			public Int64 item_id { get; set; }
			public List<Variation> variations { get; set; }
		}


		/// <summary>
		/// A variation is identified by both item_id and variation_id. Both are non-nullable longs
		/// and default to 0.
		/// </summary>
		public class DeleteVariationRequest : Core.Request {
			public long item_id { get; set; }
			public long variation_id { get; set; }
		}

		/// <summary>
		/// pagination_offset and pagination_entries_per_page are plain ints that are 0 when not
		/// set. The update_time bounds are long? and stay null when no time filter is given.
		/// </summary>
		public class GetItemsListRequest : Core.Request {
			public int pagination_offset { get; set; }
			public int pagination_entries_per_page { get; set; }
			public long? update_time_from { get; set; }
			public long? update_time_to { get; set; }
		}

		public class GetItemDetailRequest : Core.Request {
			public long item_id { get; set; }
		}

		/// <summary>
		/// Apart from item_id, every top-level field here is either a reference type or a nullable
		/// value type, so each can be left null. category_id is long? here, whereas AddRequest
		/// declares it as a plain long.
		/// </summary>
		public class UpdateItemRequest : Core.Request {
			/// <summary>
			/// Each entry names an existing variation by variation_id and carries only a SKU and a
			/// name, with no price or stock.
			/// </summary>
			public class Variation {
				public long variation_id { get; set; }
				public string variation_sku { get; set; }
				public string name { get; set; }
			}

			public class Attribute {
				public long attribute_id { get; set; }
				public string value { get; set; }
			}

			/// <summary>
			/// Unlike AddRequest.Logistic, every field here is non-nullable, so an unset
			/// shipping_fee, size_id or is_free holds 0 or false rather than null.
			/// </summary>
			public class Logistic {
				public Int64 logistic_id { get; set; }
				public bool enabled { get; set; }
				public float shipping_fee { get; set; }
				public Int64 size_id { get; set; }
				public bool is_free { get; set; }
			}

			public class Wholesale {
				public Int32 min { get; set; }
				public Int32 max { get; set; }
				public float unit_price { get; set; }
			}

			public long item_id { get; set; }
			public long? category_id { get; set; }
			public string name { get; set; }
			public string description { get; set; }
			public string item_sku { get; set; }
			public List<Variation> variations { get; set; }
			public List<Attribute> attributes { get; set; }
			public Int32? days_to_ship { get; set; }
			public List<Wholesale> wholesales { get; set; }
			public List<Logistic> logistics { get; set; }
			/// <summary>
			/// Single and Int32 are the same types as float and int. weight, as Single?, can be
			/// null, unlike AddRequest.weight.
			/// </summary>
			public Single? weight { get; set; }
			public Int32? package_length { get; set; }
			public Int32? package_width { get; set; }
			public Int32? package_height { get; set; }
			public string condition { get; set; }
			public string size_chart { get; set; }
			public bool? is_pre_order { get; set; }
		}

		/// <summary>
		/// Has the same two members as UpdateItemImgRequest, yet the two are unrelated types and
		/// neither can stand in for the other.
		/// </summary>
		public class AddItemImgRequest : Core.Request {
			public long item_id { get; set; }
			public string[] images { get; set; }
		}

		public class UpdateItemImgRequest : Core.Request {
			public long item_id { get; set; }
			public string[] images { get; set; }
		}

		/// <summary>
		/// Takes one image_url and an int image_position, rather than an array of images like the
		/// neighbouring image requests.
		/// </summary>
		public class InsertItemImgRequest : Core.Request {
			public long item_id { get; set; }
			public string image_url { get; set; }
			public int image_position { get; set; }
		}

		/// <summary>
		/// Holds two separate arrays, images as strings and positions as ints. Nothing here ties an
		/// entry in one to an entry in the other or requires both to be set.
		/// </summary>
		public class DeleteItemImgRequest : Core.Request {
			public long item_id { get; set; }
			public string[] images { get; set; }
			public int[] positions { get; set; }
		}

		/// <summary>
		/// Targets one item by id with a float price. Batch changes use UpdatePriceBatchRequest
		/// instead.
		/// </summary>
		public class UpdatePriceRequest : Core.Request {
			public long item_id { get; set; }
			public float price { get; set; }
		}

		public class UpdateStockRequest : Core.Request {
			public long item_id { get; set; }
			public Int32 stock { get; set; }
		}

		/// <summary>
		/// variation_id is long?, so it can be null, while item_id and price are non-nullable and
		/// default to 0.
		/// </summary>
		public class UpdateVariationPriceRequest : Core.Request {
			public long item_id { get; set; }
			public long? variation_id { get; set; }
			public float price { get; set; }
		}

		/// <summary>
		/// Same shape as UpdateVariationPriceRequest, but with an Int32 stock in place of price.
		/// </summary>
		public class UpdateVariationStockRequest : Core.Request {
			public long item_id { get; set; }
			public long? variation_id { get; set; }
			public Int32 stock { get; set; }
		}

		/// <summary>
		/// Each entry names an item and its new value. The nested Item type hides the outer Item
		/// container inside this class body.
		/// </summary>
		public class UpdatePriceBatchRequest : Core.Request {
			public class Item {
				public long item_id { get; set; }
				public Int32 price { get; set; }
			}

			public List<Item> items { get; set; }
		}

		/// <summary>
		/// Follows the batch pattern of UpdatePriceBatchRequest, with stock in place of price on
		/// each entry.
		/// </summary>
		public class UpdateStockBatchRequest : Core.Request {
			public class Item {
				public long item_id { get; set; }
				public Int32 stock { get; set; }
			}

			public List<Item> items { get; set; }
		}

		/// <summary>
		/// Each entry identifies a variation by both variation_id and item_id, together with its
		/// value.
		/// </summary>
		public class UpdateVariationPriceBatchRequest : Core.Request {
			public class Variation {
				public long variation_id { get; set; }
				public long item_id { get; set; }
				public Int32 price { get; set; }
			}

			public List<Variation> variations { get; set; }
		}

		public class UpdateVariationStockBatchRequest : Core.Request {
			public class Variation {
				public long variation_id { get; set; }
				public long item_id { get; set; }
				public Int32 stock { get; set; }
			}

			public List<Variation> variations { get; set; }
		}

		/// <summary>
		/// tier_variation holds the named tiers, each with string arrays options and images_url.
		/// variation holds entries that each carry an int array tier_index plus stock, price and
		/// SKU.
		/// </summary>
		public class InitTierVariationRequest : Core.Request {
			public class TierVariation {
				public string name { get; set; }
				public string[] options { get; set; }
				public string[] images_url { get; set; }
			}

			/// <summary>
			/// This Variation has no variation_id. The reply, InitTierVariationResponse, returns
			/// ids paired with a tier_index instead.
			/// </summary>
			public class Variation {
				public int[] tier_index { get; set; }
				public int stock { get; set; }
				public float price { get; set; }
				public string variation_sku { get; set; }
			}

			public long item_id { get; set; }
			public List<TierVariation> tier_variation { get; set; }
			public List<Variation> variation { get; set; }
		}

		/// <summary>
		/// Carries only variation entries for an existing item, with no tier list.
		/// </summary>
		public class AddTierVariationRequest : Core.Request {
			public class Variation {
				public int stock { get; set; }
				public float price { get; set; }
				public string variation_sku { get; set; }
				public int[] tier_index { get; set; }
			}

			public long item_id { get; set; }
			public List<Variation> variation { get; set; }
		}

		public class GetVariationsRequest : Core.Request {
			public long item_id { get; set; }
		}

		/// <summary>
		/// Carries only the tier list, with no variation entries, the reverse of
		/// AddTierVariationRequest.
		/// </summary>
		public class UpdateTierVariationListRequest : Core.Request {
			public class TierVariation {
				public string name { get; set; }
				public string[] options { get; set; }
				public string[] images_url { get; set; }
			}

			public long item_id { get; set; }
			public List<TierVariation> tier_variation { get; set; }
		}

		/// <summary>
		/// Each entry pairs an existing variation_id with a new Int32 tier_index array.
		/// </summary>
		public class UpdateTierVariationIndexRequest : Core.Request {
			public class Variation {
				public Int32[] tier_index { get; set; }
				public long variation_id { get; set; }
            }

			public long item_id { get; set; }
			public List<Variation> variation { get; set; }
		}

		/// <summary>
		/// item_id here is a long array, so several ids go in one request.
		/// </summary>
		public class BoostItemRequest : Core.Request {
			public long[] item_id { get; set; }
		}

		/// <summary>
		/// Declares no members, so an instance carries only what Core.Request provides.
		/// </summary>
		public class GetBoostedItemsRequest : Core.Request {
		}

		/// <summary>
		/// tenures is an Int32 array set for a single item_id.
		/// </summary>
		public class SetItemInstallmentTenuresRequest : Core.Request {
			public long item_id { get; set; }
			public Int32[] tenures { get; set; }
		}

		public class GetPromotionInfoRequest : Core.Request {
			public long[] item_id_list { get; set; }
		}

		/// <summary>
		/// Sends only a name string. The reply is GetRecommendCatsResponse, a list of category ids.
		/// </summary>
		public class GetRecommendCatsRequest : Core.Request {
			public string name { get; set; }
		}


		/// <summary>
		/// item_id and cmt_id are nullable, so either can be left out. The pagination ints default
		/// to 0.
		/// </summary>
		public class GetCommentRequest : Core.Request {
			public long? item_id { get; set; }
			public int? cmt_id { get; set; }
			public int pagination_offset { get; set; }
			public int pagination_entries_per_page { get; set; }
		}

		public class ReplyCommentsRequest : Core.Request {
			/// <summary>
			/// Each Cmt pairs an int cmt_id with the reply text in comment.
			/// </summary>
			public class Cmt {
				public int cmt_id { get; set; }
                public string comment { get; set; }
			}

			public List<Cmt> cmt_list { get; set; }
		}

		/// <summary>
		/// categories is a flat list. Each entry holds its own parent_id and has_children flag
		/// rather than a nested list of children.
		/// </summary>
		public class GetCategoriesResponse : Core.Response {

			public class Categorie {

				/// <summary>
				/// Holds min and max ints and is reached through the days_to_ship_limits property
				/// of each category.
				/// </summary>
				public class DaysToShopLimit {
					public int max_limit { get; set; }
					public int min_limit { get; set; }
				}

				public long category_id { get; set; }
				public long parent_id { get; set; }
				public string category_name { get; set; }
				public bool has_children { get; set; }
				public DaysToShopLimit days_to_ship_limits { get; set; }
			}

			public List<Categorie> categories { get; set; }
		}

		public class GetAttributesResponse : Core.Response {

			/// <summary>
			/// Each attribute lists allowed options as strings and, separately, values as pairs of
			/// an original and a translated string.
			/// </summary>
			public class Attribute {

				public class Value {
					public string original_value { get; set; }
					public string translate_value { get; set; }
				}

				public long attribute_id { get; set; }
				public string attribute_name { get; set; }
				public bool is_mandatory { get; set; }
				public string attribute_type { get; set; }
				public string input_type { get; set; }
				public string[] options { get; set; }
				public List<Value> values { get; set; }
			}

			public List<Attribute> attributes { get; set; }
		}

		/// <summary>
		/// The top-level item_id is the only id of the created item here, since the nested Item
		/// declares shopid but no item_id. warning, fail_image and size_chart are reported next to
		/// it.
		/// </summary>
		public class AddResponse : Core.Response {

			public class Item {

				/// <summary>
				/// Variation and the other nested types here are private to AddResponse. They
				/// cannot be assigned to the same-named types under GetItemDetailResponse or
				/// UpdateItemResponse.
				/// </summary>
				public class Variation {
					public long variation_id { get; set; }
					public string variation_sku { get; set; }
					public string name { get; set; }
					public float price { get; set; }
					public int stock { get; set; }
					public string status { get; set; }
					/// <summary>
					/// create_time and update_time are 32-bit ints, unlike the long? time bounds in
					/// GetItemsListRequest.
					/// </summary>
					public int create_time { get; set; }
					public int update_time { get; set; }
					public float original_price { get; set; }
					public long discount_id { get; set; }
				}

				public class Attribute {
					public long attribute_id { get; set; }
					public string attribute_name { get; set; }
					public bool is_mandatory { get; set; }
					public string attribute_type { get; set; }
					public string attribute_value { get; set; }
				}

				public class Logistic {
					public long logistic_id { get; set; }
					public string logistic_name { get; set; }
					public bool enabled { get; set; }
					public float shipping_fee { get; set; }
					public long size_id { get; set; }
                    public bool is_free { get; set; }
                    public float estimated_shipping_fee { get; set; }
                }

				public class Wholesale {
					public int min { get; set; }
					public int max { get; set; }
					public float unit_price { get; set; }
				}

                public long shopid { get; set; }
                public string item_sku { get; set; }
                public string status { get; set; }
                public string name { get; set; }
				public string description { get; set; }
				public string[] images { get; set; }
				public string currency { get; set; }
				public bool has_variation { get; set; }
				public float price { get; set; }
				public int stock { get; set; }
				public int create_time { get; set; }
				public int update_time { get; set; }
				public float weight { get; set; }
				public long category_id { get; set; }
				public float original_price { get; set; }
				public List<Variation> variations { get; set; }
				public List<Attribute> attributes { get; set; }
				public List<Logistic> logistics { get; set; }
				public List<Wholesale> wholesales { get; set; }
				public int sales { get; set; }
				public int views { get; set; }
				public int likes { get; set; }
				public int package_length { get; set; }
				public int package_width { get; set; }
				public int package_height { get; set; }
				public int days_to_ship { get; set; }
				public float rating_star { get; set; }
				public int cmt_count { get; set; }
				public string condition { get; set; }
				public long discount_id { get; set; }
				public bool is_pre_order { get; set; }
			}

			/// <summary>
			/// Read item_id from here rather than from item, which has no item_id member.
			/// </summary>
			public long item_id { get; set; }
			public Item item { get; set; }
			public string warning { get; set; }
			public string[] fail_image { get; set; }
			public string size_chart { get; set; }
		}

		public class DeleteResponse : Core.Response {
			public long item_id { get; set; }
        }

		/// <summary>
		/// Results are split into failed and success lists, so one request naming several items can
		/// produce entries in both.
		/// </summary>
		public class UnlistItemResponse : Core.Response {

			public class Failed {
				public long item_id { get; set; }
				public string error_description { get; set; }
			}

			public class Success {
				public long item_id { get; set; }
				public bool unlist { get; set; }
			}

			public List<Failed> failed { get; set; }
			public List<Success> success { get; set; }
		}

		public class AddVariationsResponse : Core.Response {

			/// <summary>
			/// Each created variation comes back with its own variation_id, alongside the inflated
			/// price fields that the request does not carry.
			/// </summary>
			public class Variation {
				public long variation_id { get; set; }
				public string variation_sku { get; set; }
				public string name { get; set; }
				public float price { get; set; }
				public Int32 stock { get; set; }
				public string status { get; set; }
				public Int32 create_time { get; set; }
				public Int32 update_time { get; set; }
				public float original_price { get; set; }
				public float inflated_original_price { get; set; }
				public float inflated_price { get; set; }
            }

            public Int64 item_id { get; set; }
            /// <summary>
            /// modified_time is an Int32 on the response as a whole, not per variation.
            /// </summary>
            public Int32 modified_time { get; set; }
            public List<Variation> variations { get; set; }
        }


		public class DeleteVariationResponse : Core.Response {
			public long item_id { get; set; }
			public long variation_id { get; set; }
            public Int32 modified_time { get; set; }
        }

		/// <summary>
		/// Each Item here is a short summary holding ids, status, SKU, tenures and variation ids.
		/// The full field set is in GetItemDetailResponse.DetailItem.
		/// </summary>
		public class GetItemsListResponse : Core.Response {

			public class Item {

				public class Variation {
					public long variation_id { get; set; }
					public string variation_sku { get; set; }
				}

				public long item_id { get; set; }
				public long shopid { get; set; }
				public int update_time { get; set; }
				public string status { get; set; }
				public string item_sku { get; set; }
				public List<Variation> variations { get; set; }
				public bool is_2tier_item { get; set; }
				public int[] tenures { get; set; }
			}

			public List<Item> items { get; set; }
			/// <summary>
			/// more is a bool and total an int, both returned next to the items of one page.
			/// </summary>
			public bool more { get; set; }
			public int total { get; set; }
		}

		/// <summary>
		/// The nested type is named DetailItem rather than Item, so inside this class the name Item
		/// still refers to the outer container.
		/// </summary>
		public class GetItemDetailResponse : Core.Response {

			public class DetailItem {

				/// <summary>
				/// Besides the fields of AddResponse's Variation, this one adds reserved_stock,
				/// inflated prices, sip_item_price and price_source.
				/// </summary>
				public class Variation {
					public long variation_id { get; set; }
					public string variation_sku { get; set; }
					public string name { get; set; }
					public float price { get; set; }
					public int stock { get; set; }
					public string status { get; set; }
					public int create_time { get; set; }
					public int update_time { get; set; }
					public float original_price { get; set; }
					public long discount_id { get; set; }
					public int reserved_stock { get; set; }
					public float inflated_price { get; set; }
					public float inflated_original_price { get; set; }
					public float sip_item_price { get; set; }
					public string price_source { get; set; }
				}

				public class Attribute {
					public long attribute_id { get; set; }
					public string attribute_name { get; set; }
					public bool is_mandatory { get; set; }
					public string attribute_type { get; set; }
					public string attribute_value { get; set; }
				}

				public class Logistic {
					public long logistic_id { get; set; }
					public string logistic_name { get; set; }
					public bool enabled { get; set; }
					public float shipping_fee { get; set; }
					public long size_id { get; set; }
                    public bool is_free { get; set; }
                    public float estimated_shipping_fee { get; set; }
                }

				public class Wholesale {
					public int min { get; set; }
					public int max { get; set; }
					public float unit_price { get; set; }
				}

				public long item_id { get; set; }
				public long shopid { get; set; }
                public string item_sku { get; set; }
                public string status { get; set; }
                public string name { get; set; }
				public string description { get; set; }
				public string[] images { get; set; }
				public string currency { get; set; }
				public bool has_variation { get; set; }
				public float price { get; set; }
				public int stock { get; set; }
				public int create_time { get; set; }
				public int update_time { get; set; }
				public float weight { get; set; }
				public long category_id { get; set; }
				public float original_price { get; set; }
				public List<Variation> variations { get; set; }
				public List<Attribute> attributes { get; set; }
				public List<Logistic> logistics { get; set; }
				public List<Wholesale> wholesales { get; set; }
				public float rating_star { get; set; }
				public int cmt_count { get; set; }
				public int sales { get; set; }
				public int views { get; set; }
				public int likes { get; set; }
				public int package_length { get; set; }
				public int package_width { get; set; }
				public int package_height { get; set; }
				public int days_to_ship { get; set; }
				public string condition { get; set; }
				public long discount_id { get; set; }
				public bool is_pre_order { get; set; }
				public float inflated_price { get; set; }
				public float inflated_original_price { get; set; }
				public float sip_item_price { get; set; }
				public string price_source { get; set; }
			}

			/// <summary>
			/// warning, error_data and error_limit are plain strings carried beside the detailed
			/// item.
			/// </summary>
			public DetailItem item { get; set; }
			public string warning { get; set; }
			public string error_data { get; set; }
			public string error_limit { get; set; }
		}

		/// <summary>
		/// Same layout as AddResponse, but with its own nested types.
		/// </summary>
		public class UpdateItemResponse : Core.Response {

			public class Item {

				public class Variation {
					public long variation_id { get; set; }
					public string variation_sku { get; set; }
					public string name { get; set; }
					public float price { get; set; }
					public int stock { get; set; }
					public string status { get; set; }
					public int create_time { get; set; }
					public int update_time { get; set; }
					public float original_price { get; set; }
					public long discount_id { get; set; }
				}

				public class Attribute {
					public long attribute_id { get; set; }
					public string attribute_name { get; set; }
					public bool is_mandatory { get; set; }
					public string attribute_type { get; set; }
					public string attribute_value { get; set; }
				}
				   
				public class Logistic {
					public long logistic_id { get; set; }
					public string logistic_name { get; set; }
					public bool enabled { get; set; }
					public float shipping_fee { get; set; }
					public long size_id { get; set; }
                    public bool is_free { get; set; }
                    public float estimated_shipping_fee { get; set; }
                }

				public class Wholesale {
					public int min { get; set; }
					public int max { get; set; }
					public float unit_price { get; set; }
				}

                /// <summary>
                /// shopid is a string in this type, while the other item shapes in this file use
                /// long, so values cannot be assigned across without a conversion.
                /// </summary>
                public string shopid { get; set; }
                public string item_sku { get; set; }
                public string status { get; set; }
                public string name { get; set; }
				public string description { get; set; }
				public string[] images { get; set; }
				public string currency { get; set; }
				public bool has_variation { get; set; }
				public float price { get; set; }
				public int stock { get; set; }
				public int create_time { get; set; }
				public int update_time { get; set; }
				public float weight { get; set; }
				public long category_id { get; set; }
				public float original_price { get; set; }
				public List<Variation> variations { get; set; }
				public List<Attribute> attributes { get; set; }
				public List<Logistic> logistics { get; set; }
				public List<Wholesale> wholesales { get; set; }
				public float rating_star { get; set; }
				public int cmt_count { get; set; }
				public int sales { get; set; }
				public int views { get; set; }
				public int likes { get; set; }
				public int package_length { get; set; }
				public int package_width { get; set; }
				public int package_height { get; set; }
				public int days_to_ship { get; set; }
				public string condition { get; set; }
				public long discount_id { get; set; }
				public bool is_pre_order { get; set; }
			}

			public long item_id { get; set; }
			public Item item { get; set; }
			public string warning { get; set; }
		}

		/// <summary>
		/// fail_image and images are separate string arrays returned for the same item_id.
		/// </summary>
		public class AddItemImgResponse : Core.Response {
			public long item_id { get; set; }
			public string[] fail_image { get; set; }
			public string[] images { get; set; }
		}

		public class UpdateItemImgResponse : Core.Response {
			public string[] images { get; set; }
			public long item_id { get; set; }
		}

		/// <summary>
		/// Returns the resulting images array together with an int modified_time.
		/// </summary>
		public class InsertItemImgResponse : Core.Response {
			public long item_id { get; set; }
			public int modified_time { get; set; }
			public string[] images { get; set; }
		}

		/// <summary>
		/// Declares no members, so an instance carries only what Core.Response provides.
		/// </summary>
		public class DeleteItemImgResponse : Core.Response {
		}

		/// <summary>
		/// The single result sits in the property named itme, of the nested Item type. It reports
		/// price and inflated_price as floats.
		/// </summary>
		public class UpdatePriceResponse : Core.Response {

			public class Item {
				public long item_id { get; set; }
				public int modified_time { get; set; }
				public float price { get; set; }
				public float inflated_price { get; set; }
			}

			public Item itme { get; set; }
		}

		/// <summary>
		/// Unlike UpdatePriceResponse, the result property here is named item.
		/// </summary>
		public class UpdateStockResponse : Core.Response {

			public class Item {
				public long item_id { get; set; }
				public int modified_time { get; set; }
				public int stock { get; set; }
			}

			public Item item { get; set; }
		}

		/// <summary>
		/// Carries both item_id and variation_id, so the changed variation is identified without
		/// the request.
		/// </summary>
		public class UpdateVariationPriceResponse : Core.Response {

			public class Item {
				public long item_id { get; set; }
				public long variation_id { get; set; }
				public int modified_time { get; set; }
				public float price { get; set; }
				public float inflated_price { get; set; }
			}

			public Item item { get; set; }
		}

		/// <summary>
		/// Same shape as UpdateVariationPriceResponse, with stock in place of the price fields.
		/// </summary>
		public class UpdateVariationStockResponse : Core.Response {

			public class Item {
				public long item_id { get; set; }
				public long variation_id { get; set; }
				public int modified_time { get; set; }
				public int stock { get; set; }
			}

			public Item item { get; set; }
		}

		/// <summary>
		/// batch_result splits the outcome into modifications and failures, each entry keyed by
		/// item_id, so one batch can produce entries in both lists.
		/// </summary>
		public class UpdatePriceBatchResponse : Core.Response {

			public class BatchResult {

				public class Failure {
					public long item_id { get; set; }
					public string error_description { get; set; }
				}

				public class Modification {
					public long item_id { get; set; }
					public float price { get; set; }
				}

				public List<Modification> modifications { get; set; }
				public List<Failure> failures { get; set; }
			}

			public BatchResult batch_result { get; set; }
		}

		/// <summary>
		/// Uses the same split as UpdatePriceBatchResponse, with an int stock in each Modification.
		/// </summary>
		public class UpdateStockBatchResponse : Core.Response {

			public class BatchResult {

				public class Failure {
					public long item_id { get; set; }
					public string error_description { get; set; }
				}

				public class Modification {
					public long item_id { get; set; }
					public int stock { get; set; }
				}

				public List<Modification> modifications { get; set; }
				public List<Failure> failures { get; set; }
			}

			public BatchResult batch_result { get; set; }
		}

		/// <summary>
		/// Each Modification holds only item_id and variation_id, without the new value. Each
		/// Failure adds an error_description.
		/// </summary>
		public class UpdateVariationPriceBatchResponse : Core.Response {

			public class BatchResult {

				public class Failure {
					public long item_id { get; set; }
					public long variation_id { get; set; }
					public string error_description { get; set; }
				}

				public class Modification {
					public long item_id { get; set; }
					public long variation_id { get; set; }
				}

				public List<Modification> modifications { get; set; }
				public List<Failure> failures { get; set; }
			}

			public BatchResult batch_result { get; set; }
		}

		/// <summary>
		/// Mirrors UpdateVariationPriceBatchResponse field for field, but as separate nested types.
		/// </summary>
		public class UpdateVariationStockBatchResponse : Core.Response {

			public class BatchResult {

				public class Failure {
					public long item_id { get; set; }
					public long variation_id { get; set; }
					public string error_description { get; set; }
				}

				public class Modification {
					public long item_id { get; set; }
					public long variation_id { get; set; }
				}

				public List<Modification> modifications { get; set; }
				public List<Failure> failures { get; set; }
			}

			public BatchResult batch_result { get; set; }
		}

		/// <summary>
		/// Returns the new variation ids as VariationId entries that each pair an Int32 tier_index
		/// with a variation_id. To match them with the variations sent, compare tier_index arrays
		/// by content, for example with SequenceEqual, since == on arrays compares references.
		/// </summary>
		public class InitTierVariationResponse : Core.Response {

			public class VariationId {
				public Int32[] tier_index { get; set; }
				public long variation_id { get; set; }
            }

            public long item_id { get; set; }
            public List<VariationId> variation_id_list { get; set; }
        }

		/// <summary>
		/// Has the same members as InitTierVariationResponse, but its VariationId is a separate
		/// type.
		/// </summary>
		public class AddTierVariationResponse : Core.Response {

			public class VariationId {
				public Int32[] tier_index { get; set; }
				public long variation_id { get; set; }
			}

			public long item_id { get; set; }
			public List<VariationId> variation_id_list { get; set; }
		}

		/// <summary>
		/// Holds both the tier definitions and the variations, each variation given by its id and a
		/// tier_index array.
		/// </summary>
		public class GetVariationsResponse : Core.Response {

			public class TierVariation {
				public string name { get; set; }
				public string[] options { get; set; }
				public string[] images_url { get; set; }
			}

			public class Variation {
				public long variation_id { get; set; }
				public Int32[] tier_index { get; set; }
			}

			public long item_id { get; set; }
			public List<TierVariation> tier_variation { get; set; }
			public List<Variation> variations { get; set; }
		}

		/// <summary>
		/// Returns only the item_id, with no echo of the tier list.
		/// </summary>
		public class UpdateTierVariationListResponse : Core.Response {
			public long item_id { get; set; }
		}

		public class UpdateTierVariationIndexResponse : Core.Response {
			public long item_id { get; set; }
		}

		/// <summary>
		/// successes is a long array, while each Failure carries error_code, an int id and a
		/// description rather than an item_id field.
		/// </summary>
		public class BoostItemResponse : Core.Response {

			public class BatchResult {

				public class Failure {
					public string error_code { get; set; }
					public int id { get; set; }
					public string description { get; set; }
				}

				public long[] successes { get; set; }
				public List<Failure> failures { get; set; }
			}

			public BatchResult batch_result { get; set; }
		}

		public class GetBoostedItemsResponse : Core.Response {

			/// <summary>
			/// Each boosted item carries a cooldown_second int next to its id.
			/// </summary>
			public class Item {
				public long item_id { get; set; }
				public int cooldown_second { get; set; }
			}

			public List<Item> items { get; set; }
		}

		/// <summary>
		/// Echoes the tenures array together with the item_id it was set for.
		/// </summary>
		public class SetItemInstallmentTenuresResponse : Core.Response {
			public Int32[] tenures { get; set; }
			public long item_id { get; set; }
		}

		public class GetPromotionInfoResponse : Core.Response {

			/// <summary>
			/// Each Item groups the promotions and errors for one item_id. start_time and end_time
			/// are ints, while promotion_id, variation_id and reserved_stock are longs.
			/// </summary>
			public class Item {

				public class Promotion {
					public string promotion_type { get; set; }
					public long promotion_id { get; set; }
					public long variation_id { get; set; }
					public int start_time { get; set; }
					public int end_time { get; set; }
					public float promotion_price { get; set; }
					public long reserved_stock { get; set; }
					public string staging { get; set; }
				}

				public class Error {
					public long item_id { get; set; }
					public string error_msg { get; set; }
				}

				public long item_id { get; set; }
				public List<Promotion> promotions { get; set; }
				public List<Error> errors { get; set; }
			}

			public List<Item> items { get; set; }
		}

		/// <summary>
		/// category_ids is an int array, so assigning an entry to a long category_id elsewhere
		/// widens implicitly.
		/// </summary>
		public class GetRecommendCatsResponse : Core.Response {
			public int[] category_ids { get; set; }
		}

        public class GetCommentResponse : Core.Response
        {
            /// <summary>
            /// Each comment may carry one CmtReply with reply text and its own status. editable is
            /// a string here, not a bool.
            /// </summary>
            public class ItemCmt
            {
                public class CmtReply
                {
                    public string reply { get; set; }
                    public string status { get; set; }
                }

                public Int32 cmt_id { get; set; }
                public string comment { get; set; }
                public string buyer_username { get; set; }
                public string ordersn { get; set; }
                public long item_id { get; set; }
                public Int32 variation_id { get; set; }
                public Int32 create_time { get; set; }
                public string status { get; set; }
                public Int32 rating_star { get; set; }
                public string editable { get; set; }
                public CmtReply cmt_reply { get; set; }
            }

            /// <summary>
            /// more is returned next to item_cmt_list for the page requested through
            /// GetCommentRequest.
            /// </summary>
            public bool more { get; set; }
            public List<ItemCmt> item_cmt_list { get; set; }
        }

		/// <summary>
		/// Successful and failed replies are reported in separate lists, succ_list and errors. Both
		/// are keyed by the int cmt_id sent in ReplyCommentsRequest.Cmt.
		/// </summary>
		public class ReplyCommentsResponse : Core.Response {

			public class Success {
				public int cmt_id { get; set; }
			}

			public class Error {
				public int cmt_id { get; set; }
				public string error_msg { get; set; }
			}

			public List<Success> succ_list { get; set; }
			public List<Error> errors { get; set; }
		}
	}
}
