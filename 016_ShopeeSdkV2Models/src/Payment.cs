/*
 * Defines the request and response shapes for a set of payment operations, grouped in nested
 * classes that each pair one Request (a Core.Request subclass) with one Response (a Core.Response
 * subclass). Request constructors copy their arguments into public properties, turning any
 * DateTime argument into a long through Extension.ToTimeStamp before storing it. Response classes
 * hold no logic: each keeps its payload in a nested _Response type, or in a list of them, whose
 * properties are meant to be filled from outside. The classes share no state and need no order of
 * calls beyond building a request before it is used.
 */
using System.Collections.Generic;

namespace ShopeeSdkV2.Models
{
    /// <summary>
    /// Acts only as a namespace-like container: it and every operation class directly inside it
    /// have just a parameterless constructor and no fields, so all data lives in the nested Request
    /// and Response types.
    /// </summary>
    public class Payment
    {
        public Payment() { }

        public class GetEscrowDetail
        {
            public GetEscrowDetail() { }

            /// <summary>
            /// The order identifier is required by the only constructor, but the property keeps a
            /// public setter, so it can still be replaced or set to null after construction.
            /// </summary>
            public class GetEscrowDetailRequest : Core.Request
            {
                public GetEscrowDetailRequest(string order_sn)
                {
                    this.order_sn = order_sn;
                }
                public string order_sn { get; set; }
            }

            public class GetEscrowDetailResponse : Core.Response
            {
                /// <summary>
                /// Stays null until something assigns it, so readers of a freshly constructed
                /// response must check it before reaching order_income or items.
                /// </summary>
                public _Response response { get; set; }
                public class _Response
                {
                    public string order_sn { get; set; }
                    public string buyer_user_name { get; set; }
                    public List<string> return_order_sn_list { get; set; }
                    public _Response() { }
                    public OrderIncome order_income { get; set; }
                    /// <summary>
                    /// Most amounts here are long and so hold whole numbers only, while
                    /// estimated_shipping_fee and seller_return_refund are double. Any total built
                    /// from these fields mixes integer and floating-point values and needs an
                    /// explicit conversion.
                    /// </summary>
                    public class OrderIncome
                    {
                        public long escrow_amount { get; set; }
                        public long buyer_total_amount { get; set; }
                        public long original_price { get; set; }
                        public long seller_discount { get; set; }
                        public long shopee_discount { get; set; }
                        public long voucher_from_seller { get; set; }
                        public long voucher_from_shopee { get; set; }
                        public long coins { get; set; }
                        public long buyer_paid_shipping_fee { get; set; }
                        public long buyer_transaction_fee { get; set; }
                        public long cross_border_tax { get; set; }
                        public long payment_promotion { get; set; }
                        public long commission_fee { get; set; }
                        public long service_fee { get; set; }
                        public long seller_transaction_fee { get; set; }
                        public long seller_lost_compensation { get; set; }
                        public long seller_coin_cash_back { get; set; }
                        public long escrow_tax { get; set; }
                        public long final_shipping_fee { get; set; }
                        public long actual_shipping_fee { get; set; }
                        public long shopee_shipping_rebate { get; set; }
                        public long shipping_fee_discount_from_3pl { get; set; }
                        public long seller_shipping_discount { get; set; }
                        public double estimated_shipping_fee { get; set; }
                        public List<string> seller_voucher_code { get; set; }
                        public long drc_adjustable_refund { get; set; }
                        public long cost_of_goods_sold { get; set; }
                        public long original_cost_of_goods_sold { get; set; }
                        public long original_shopee_discount { get; set; }
                        public double seller_return_refund { get; set; }
                        public long reverse_shipping_fee { get; set; }
                        /// <summary>
                        /// Each Item carries its own original_price, discounted_price and discount
                        /// breakdown next to the order-level totals above. Per-item values
                        /// therefore sit beside, not inside, fields such as original_price on
                        /// OrderIncome.
                        /// </summary>
                        public List<Item> items { get; set; }
                        public class Item
                        {
                            public long item_id { get; set; }
                            public string item_name { get; set; }
                            public string item_sku { get; set; }
                            public long model_id { get; set; }
                            public string model_name { get; set; }
                            public string model_sku { get; set; }
                            public long original_price { get; set; }
                            public long discounted_price { get; set; }
                            public long discount_from_coin { get; set; }
                            public long discount_from_voucher_shopee { get; set; }
                            public long discount_from_voucher_seller { get; set; }
                            public string activity_type { get; set; }
                            public bool is_main_item { get; set; }
                            public long activity_id { get; set; }
                            public long quantity_purchased { get; set; }
                        }
                    }
                }
            }
        }

        public class SetShopInstallmentStatus
        {
            public SetShopInstallmentStatus() { }

            public class SetShopInstallmentStatusRequest : Core.Request
            {
                /// <summary>
                /// The int argument is widened into a long property, which always succeeds. The
                /// setter, though, accepts the full long range when assigned directly.
                /// </summary>
                public SetShopInstallmentStatusRequest(int installment_status)
                {
                    this.installment_status = installment_status;
                }
                /// <summary>
                /// Typed long while the constructor takes int, so only values set through the
                /// setter can exceed the int range.
                /// </summary>
                public long installment_status { get; set; }
            }

            public class SetShopInstallmentStatusResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long installment_status { get; set; }
                    public _Response() { }
                }
            }
        }

        public class GetShopInstallmentStatus
        {
            public GetShopInstallmentStatus() { }

            public class GetShopInstallmentStatusRequest : Core.Request
            {
                /// <summary>
                /// Sets nothing, so this request adds no fields of its own beyond what it inherits.
                /// </summary>
                public GetShopInstallmentStatusRequest()
                {
                }
            }

            public class GetShopInstallmentStatusResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long installment_status { get; set; }
                    public _Response() { }
                }
            }
        }

        public class GetPayoutDetail
        {
            public GetPayoutDetail() { }

            public class GetPayoutDetailRequest : Core.Request
            {
                /// <summary>
                /// Here page_size comes before page_no, the reverse of
                /// GetWalletTransactionListRequest, so positional callers must keep the two in the
                /// right order. The int page_size is widened to long on assignment.
                /// </summary>
                public GetPayoutDetailRequest(int page_size, long page_no, System.DateTime payout_time_from, System.DateTime payout_time_to)
                {
                    this.page_size = page_size;
                    this.page_no = page_no;
                    // The DateTime values are converted once here and stored as long. Later
                    // changes through the setters must therefore supply already-converted numbers,
                    // and no check keeps from earlier than to.
                    this.payout_time_from = Extension.ToTimeStamp(payout_time_from);
                    this.payout_time_to = Extension.ToTimeStamp(payout_time_to);
                }
                public long page_size { get; set; }
                public long page_no { get; set; }
                public long payout_time_from { get; set; }
                public long payout_time_to { get; set; }
            }

            public class GetPayoutDetailResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public long installment_status { get; set; }
                    public _Response() { }
                }
            }
        }

#region Installment
        public class SetItemInstallmentStatus
        {
            public SetItemInstallmentStatus() { }

            public class SetItemInstallmentStatusRequest : Core.Request
            {
                /// <summary>
                /// participate_plan_ahora defaults to null, which is distinct from false and leaves
                /// the option unset. Arrays are reference types, so the request shares the caller's
                /// arrays: editing them after construction changes the request's contents too.
                /// </summary>
                public SetItemInstallmentStatusRequest(int[] item_id_list, int[] tenure_list, bool? participate_plan_ahora = null)
                {
                    this.item_id_list = item_id_list;
                    this.tenure_list = tenure_list;
                    this.participate_plan_ahora = participate_plan_ahora;
                }
                public int[] item_id_list { get; set; }
                public int[] tenure_list { get; set; }
                public bool? participate_plan_ahora { get; set; }
            }

            public class SetItemInstallmentStatusResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// Each entry carries its own fail_error and fail_message strings alongside
                    /// item_id and tenure_list, so results are read item by item rather than from
                    /// one overall status.
                    /// </summary>
                    public List<ItemInstallmentList> item_installment_list { get; set; }
                    public _Response() { }
                    public class ItemInstallmentList
                    {
                        public long item_id { get; set; }
                        public List<int> tenure_list { get; set; }
                        public string fail_error { get; set; }
                        public string fail_message { get; set; }
                    }
                }
            }
        }

        public class GetItemInstallmentStatus
        {
            public GetItemInstallmentStatus() { }

            public class GetItemInstallmentStatusRequest : Core.Request
            {
                /// <summary>
                /// Stores the caller's array reference, not a copy, so later edits to that array
                /// show through this property.
                /// </summary>
                public GetItemInstallmentStatusRequest(int[] item_id_list)
                {
                    this.item_id_list = item_id_list;
                }
                public int[] item_id_list { get; set; }
            }

            public class GetItemInstallmentStatusResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    public List<ItemInstallmentList> item_installment_list { get; set; }
                    public _Response() { }
                    /// <summary>
                    /// A separate type from the identically shaped ItemInstallmentList under
                    /// SetItemInstallmentStatus. Values of one cannot be assigned to the other
                    /// without copying field by field.
                    /// </summary>
                    public class ItemInstallmentList
                    {
                        public long item_id { get; set; }
                        public List<int> tenure_list { get; set; }
                        public string fail_error { get; set; }
                        public string fail_message { get; set; }
                    }
                }
            }
        }
#endregion

        public class GetPaymentMethodList
        {
            public GetPaymentMethodList() { }

            public class GetPaymentMethodListRequest : Core.Request
            {
                public GetPaymentMethodListRequest() { }
            }

            public class GetPaymentMethodListResponse : Core.Response
            {
                /// <summary>
                /// Unlike the other responses, the payload is a List of _Response rather than a
                /// single object. Each element pairs a region string with its payment_method list,
                /// so readers iterate instead of reading one object.
                /// </summary>
                public List<_Response> response { get; set; }
                public class _Response
                {
                    public List<string> payment_method { get; set; }
                    public string region { get; set; }
                }
            }
        }

        public class GetWalletTransactionList
        {
            public GetWalletTransactionList() { }

            public class GetWalletTransactionListRequest : Core.Request
            {
                /// <summary>
                /// Page arguments come first here, page_no then page_size, and the time range
                /// follows. wallet_type and transaction_type are optional and default to null,
                /// which leaves those properties unset.
                /// </summary>
                public GetWalletTransactionListRequest(long page_no, long page_size, System.DateTime create_time_from, System.DateTime create_time_to, string wallet_type = null, string transaction_type = null)
                {
                    this.page_no = page_no;
                    this.page_size = page_size;
                    // Both bounds go through the same conversion as in GetPayoutDetailRequest and
                    // are stored as long, with no ordering check between them.
                    this.create_time_from = Extension.ToTimeStamp(create_time_from);
                    this.create_time_to = Extension.ToTimeStamp(create_time_to);
                    this.wallet_type = wallet_type;
                    this.transaction_type = transaction_type;
                }
                public long page_no { get; set; }
                public long page_size { get; set; }
                public long create_time_from { get; set; }
                public long create_time_to { get; set; }
                public string wallet_type { get; set; }
                public string transaction_type { get; set; }
            }

            public class GetWalletTransactionListResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// When paging, a caller can check more before building the next request with a
                    /// higher page_no.
                    /// </summary>
                    public bool more { get; set; }
                    public List<TransactionList> transaction_list { get; set; }
                    public _Response() { }
                    public class TransactionList
                    {
                        public string status { get; set; }
                        public List<PayOrderList> pay_order_list { get; set; }
                        public string buyer_name { get; set; }
                        public string description { get; set; }
                        /// <summary>
                        /// current_balance and amount are double while transaction_fee is long, so
                        /// arithmetic across these fields crosses integer and floating-point types.
                        /// </summary>
                        public double current_balance { get; set; }
                        public string reason { get; set; }
                        public string transaction_type { get; set; }
                        public string wallet_type { get; set; }
                        public double amount { get; set; }
                        public long create_time { get; set; }
                        public long transaction_fee { get; set; }
                        public string order_sn { get; set; }
                        public string refund_sn { get; set; }
                        public long transaction_id { get; set; }
                        public string withdrawal_type { get; set; }
                        /// <summary>
                        /// Each transaction may list several pay orders, each with its own order_sn
                        /// and shop_name, separate from the single order_sn field on the
                        /// transaction itself.
                        /// </summary>
                        public class PayOrderList
                        {
                            public string order_sn { get; set; }
                            public string shop_name { get; set; }
                        }
                    }
                }
            }
        }
        public class GetEscrowList
        {
            public GetEscrowList() { }

            public class GetEscrowListRequest : Core.Request
            {
                /// <summary>
                /// The time range is required and the paging values default. For example, new
                /// GetEscrowListRequest(from, to) yields page_no 1 and page_size 100, each
                /// converted DateTime being stored as a long.
                /// </summary>
                public GetEscrowListRequest(System.DateTime release_time_from, System.DateTime release_time_to, long page_no = 1, long page_size = 100)
                {
                    this.release_time_from = Extension.ToTimeStamp(release_time_from);
                    this.release_time_to = Extension.ToTimeStamp(release_time_to);
                    this.page_no = page_no;
                    this.page_size = page_size;
                }
                public long release_time_from { get; set; }
                public long release_time_to { get; set; }
                public long page_no { get; set; }
                public long page_size { get; set; }

            }

            public class GetEscrowListResponse : Core.Response
            {
                public _Response response { get; set; }
                public class _Response
                {
                    /// <summary>
                    /// Each Escrow holds only order_sn, payout_amount and escrow_release_time. A
                    /// full breakdown for an order has to come from a separate
                    /// GetEscrowDetailRequest built with that order_sn.
                    /// </summary>
                    public List<Escrow> escrow_list { get; set; }
                    public bool more { get; set; }
                    public _Response() { }
                    public class Escrow
                    {
                        public string order_sn { get; set; }
                        public long payout_amount { get; set; }
                        /// <summary>
                        /// Kept as a raw long rather than converted back to DateTime, mirroring how
                        /// the request stores its time bounds.
                        /// </summary>
                        public long escrow_release_time { get; set; }
                    }
                }
            }
        }
    }
}
