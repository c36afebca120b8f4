/*
 * Defines the request and response payloads for order operations: unsent-order queries and batch
 * actions for the company, store and home-delivery channels, interception, return recovery,
 * sending-and-recovery queries, order-back lookups and bulk goods lookups. Each operation class
 * nested under Order pairs a Request with a Response. The Request derives from Models.Request,
 * overrides doAction with a fixed action name, and carries either one sendInfo for queries or a
 * sendInfoList for batch actions. The Response derives from Models.Response, and enums of numeric
 * codes often sit alongside. Constructors on the batch SendInfo types turn dates, integers and
 * enums into the strings the payload holds, and two of them preset a fixed remark. Three query
 * responses keep dataList as an encrypted string and expose decryptedDataList, which decrypts it
 * with the inherited entpPwd and parses the rows on every read, so both must be set before that
 * property is read.
 */
using Newtonsoft.Json;
using JalroTor.Extensions;
using System;
using System.Collections.Generic;
using System.Net.Sockets;

namespace JalroTor.Models
{
    /// <summary>
    /// Acts only as a container for nested types. Callers reach every operation through a qualified
    /// path such as Order.UnsendCompanyQuery.Request. The outer class declares no data members and
    /// needs no instance for any of the nested types to be created or used.
    /// </summary>
    public class Order
    {
        /// <summary>
        /// Takes no arguments and sets nothing. An Order instance carries no data, because every
        /// member of this class is a nested type rather than a field or property.
        /// </summary>
        public Order() { }

        /// <summary>
        /// 「未出貨」資料查詢 (廠配)
        /// </summary>
        public class UnsendCompanyQuery
        {
            #region Request
            /// <summary>
            /// Query request for the company-delivery unsent list. The only members it adds to
            /// Models.Request are the doAction override and a single sendInfo object, so every
            /// filter for one query travels together in that object instead of a list.
            /// </summary>
            public class Request : Models.Request
            {
                /// <summary>
                /// Because this overrides a virtual or abstract base member, code that holds the
                /// instance as a Models.Request still receives this class's action name. The value
                /// is constant, so every instance of this class reports the same name.
                /// </summary>
                public override string doAction
                {
                    get
                    {
                        // Returns the same literal on every call. Editing this text changes the
                        // action name for every request built from this class, and every other
                        // Request type in the file returns its own distinct literal in the same
                        // way.
                        return "unsendCompanyQuery";
                    }
                }

                /// <summary>
                /// Has no initializer, so sendInfo stays null until the caller assigns a SendInfo.
                /// Every filter inside that object is likewise null until set, so a caller that
                /// fills only some filters sends the rest as null.
                /// </summary>
                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// Holds every filter as a string, including the hour and minute parts of both ends
                /// of the time window. Nothing here parses, pads or range-checks them, so a caller
                /// starting from a DateTime must split it into date, hour and minute text itself,
                /// once for the from end and once for the to end.
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 下單日期上界年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string company_fr_dd { get; set; }

                    /// <summary>
                    /// 下單日起時結束日 (時) 0~23
                    /// </summary>
                    public string company_fr_hh { get; set; }

                    /// <summary>
                    /// 下單日期起分結束日 (分) 0~59
                    /// </summary>
                    public string company_fr_mm { get; set; }

                    /// <summary>
                    /// 下單日期迄年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string company_to_dd { get; set; }

                    /// <summary>
                    /// 下單日迄時結束日 (時) 0~23
                    /// </summary>
                    public string company_to_hh { get; set; }

                    /// <summary>
                    /// 下單日期迄分結束日 (分) 0~59
                    /// </summary>
                    public string company_to_mm { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string company_receiver { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string company_goodsCode { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string company_orderNo { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string company_entpGoodsNo { get; set; }

                    /// <summary>
                    /// 訂單類別
                    /// </summary>
                    public string company_orderGb { get; set; }

                    /// <summary>
                    /// 需廢四機回收
                    /// </summary>
                    public string company_recycleLargeMachineType { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Differs from most responses in this file. The rows arrive as one string in dataList
            /// and become objects only through decryptedDataList, which depends on the entpPwd
            /// member this type inherits through Models.Response.
            /// </summary>
            public class Response : Models.Response
            {
                /// <summary>
                /// Keeps the raw payload exactly as assigned, with no decoding on set. Because
                /// decryptedDataList caches nothing, assigning a new value here changes what the
                /// very next read of decryptedDataList returns.
                /// </summary>
                public string dataList { get; set; }
                /// <summary>
                /// Computed on every read rather than stored. Each access decrypts and parses again
                /// and returns a new list, so edits made to a returned list are lost on the next
                /// read. A caller that reads it inside a loop pays the full decrypt-and-parse cost
                /// on every pass, so it is better to read it once into a local variable.
                /// </summary>
                public List<Data> decryptedDataList
                {
                    get
                    {
                        // The try covers the whole chain. A null dataList, a null entpPwd
                        // (PadRight on null throws), a decryption error, malformed JSON or an
                        // exception from the converter all land in the catch below instead of
                        // reaching the caller.
                        try
                        {
                            // Derives the key by right-padding entpPwd with '0' to 16 characters,
                            // so "pw12" becomes "pw12000000000000"; a value already 16 or more
                            // characters long passes through unchanged. The decrypted text is then
                            // read as a JSON array of Data. Each call builds a fresh settings
                            // object that registers a new StrictIntConverter, which Json.NET
                            // consults for every value whose type that converter reports it can
                            // handle.
                            return JsonConvert.DeserializeObject<List<Data>>(StringEncrypt.AESDecrypt(dataList, entpPwd.PadRight(16, '0')), new JsonSerializerSettings { Converters = { new StrictIntConverter() } });//string to json
                        }
                        catch (Exception)
                        {
                            // Any exception yields an empty list and the exception itself is
                            // discarded. A caller therefore cannot tell a failed decryption or a
                            // parse error apart from a query that matched no rows; both produce
                            // zero items.
                            return new List<Data>();
                        }
                    }
                }

                /// <summary>
                /// One row per ordered item. itemNo separates items that share a completeOrderNo,
                /// so one order can produce several rows. Every property is a string, including the
                /// quantity syslast and the prices buyPrice and salePrice, so callers must parse
                /// them before doing arithmetic or comparisons.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 是否為紅字發票
                    /// </summary>
                    public string isRedStr { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註 (可出貨)
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 預計配送日
                    /// </summary>
                    public string scmDelyDate { get; set; }

                    /// <summary>
                    /// 配送方式 (超取)
                    /// </summary>
                    public string delyGbStr { get; set; }

                    /// <summary>
                    /// 超取物流單號
                    /// </summary>
                    public string slipNo { get; set; }

                    /// <summary>
                    /// 訂單類別商品
                    /// </summary>
                    public string orderGbStr { get; set; }

                    /// <summary>
                    /// 訊息
                    /// </summary>
                    public string msg { get; set; }

                    /// <summary>
                    /// 最後一次已下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 收件人
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 收件人聯絡電話
                    /// </summary>
                    public string receiverTel { get; set; }

                    /// <summary>
                    /// 收件人手機
                    /// </summary>
                    public string receiverMobile { get; set; }

                    /// <summary>
                    /// 郵遞區號
                    /// </summary>
                    public string postNo { get; set; }

                    /// <summary>
                    /// 地址
                    /// </summary>
                    public string receiverAddr { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 說明
                    /// </summary>
                    public string describeNote { get; set; }

                    /// <summary>
                    /// 消費人
                    /// </summary>
                    public string custName { get; set; }

                    /// <summary>
                    /// 統一發票號碼
                    /// </summary>
                    public string invoiceNo { get; set; }

                    /// <summary>
                    /// 發票日期
                    /// </summary>
                    public string invoiceDate { get; set; }

                    /// <summary>
                    /// 消費人 ID
                    /// </summary>
                    public string custId { get; set; }

                    /// <summary>
                    /// 外箱包裝
                    /// </summary>
                    public string packYnStr { get; set; }

                    /// <summary>
                    /// 回收標記
                    /// </summary>
                    public string claimReason { get; set; }

                    /// <summary>
                    /// 是否需廢四機回收
                    /// </summary>
                    public string isNeedRecycleLargeMachine { get; set; }

                    /// <summary>
                    /// 賣場商品銷售價
                    /// </summary>
                    public string salePrice { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// No property in this class references this enum; company_orderGb is a plain string. A
            /// caller that uses the enum must turn a member into text first:
            /// ((int)EnumCompanyOrderGb.交換配送訂單).ToString() yields "40", and the other member yields
            /// "10".
            /// </summary>
            public enum EnumCompanyOrderGb
            {
                /// <summary>
                /// 一般訂單
                /// </summary>
                一般訂單 = 10,

                /// <summary>
                /// 交換配送訂單
                /// </summary>
                交換配送訂單 = 40
            }

            /// <summary>
            /// Converts the same way as the order-type enum: the first member becomes "1" and the
            /// second "0". Each value is assigned explicitly, so reordering the two declarations
            /// would not change their numbers.
            /// </summary>
            public enum EnumCompanyRecycleLargeMachineType
            {
                需廢四機回收 = 1,
                /// <summary>
                /// Zero is also the default of every enum type, so an uninitialized field or array
                /// slot of EnumCompanyRecycleLargeMachineType equals this member rather than the
                /// one valued 1.
                /// </summary>
                不需廢四機回收 = 0
            }
        }

        /// <summary>
        /// 「未出貨」資料確認 (廠配)
        /// </summary>
        public class UnsendCompanyConfirm
        {
            #region Request
            /// <summary>
            /// Batch confirmation for company-delivery orders. Unlike the query, it sends a list
            /// with one SendInfo per order number, so one request can cover many orders at once.
            /// </summary>
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        return "unsendCompanyConfirm";
                    }
                }

                /// <summary>
                /// Null until assigned. The caller creates the list and adds items built with the
                /// constructor below; SendInfo declares a constructor with parameters, so the
                /// language supplies no parameterless one and an object initializer alone will not
                /// compile.
                /// </summary>
                public List<SendInfo> sendInfoList { get; set; }
                /// <summary>
                /// Has only the parameterized constructor, so every item must be given an order
                /// number and a remark. The remaining four values are optional and default to null.
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// scmDelyDate is accepted as a DateTime? and stored as formatted text, while
                    /// every other argument is stored exactly as passed, null included. Named
                    /// arguments let a caller supply slipNo without filling in the optional values
                    /// before it.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote = null, DateTime? scmDelyDate = null, string delyGbStr = null, string slipNo = null)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.msgNote = msgNote;
                        // A date becomes year/month/day text with zero-padded month and day. The
                        // '/' in the pattern stands for the current culture's date separator, so
                        // under a culture that uses '-' or '.' the stored text changes with it. A
                        // null date is stored as string.Empty, never as null.
                        this.scmDelyDate = scmDelyDate?.ToString("yyyy/MM/dd") ?? string.Empty;
                        this.delyGbStr = delyGbStr;
                        this.slipNo = slipNo;
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                    public string msgNote { get; set; }
                    /// <summary>
                    /// After construction this always holds a string. Assigning it later bypasses
                    /// the formatting in the constructor, so any text, including null, can still be
                    /// placed here directly.
                    /// </summary>
                    public string scmDelyDate { get; set; }
                    public string delyGbStr { get; set; }
                    public string slipNo { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Reports its outcome as counts and order-number lists grouped inside resultInfo
            /// rather than as top-level properties.
            /// </summary>
            public class Response : Models.Response
            {
                /// <summary>
                /// Has no initializer, so it is null until whatever fills the response sets it.
                /// Callers should check it before reading any count.
                /// </summary>
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Counts are strings, not numbers, so they must be parsed before arithmetic. The
                /// array properties have no initializer and stay null unless populated, so an
                /// absent list reads as null rather than empty. Nothing here checks that a count
                /// matches the length of the list declared beside it.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 驗收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 驗收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 驗收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 驗收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }

                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 成功數
                    /// </summary>
                    public string setZeroOkCnt { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗數
                    /// </summary>
                    public string setZeroFailCount { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗單號
                    /// </summary>
                    public string[] setZeroMsgList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        ///「未出貨」資料查詢 (門市)
        /// </summary>
        public class UnsendStoresQuery
        {
            #region Request
            /// <summary>
            /// Query request for the store-pickup unsent list. It uses the same date, hour and
            /// minute layout for each end of the window as the company query, but with stores_
            /// prefixes and an extra dely_gb filter.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        // A constant distinct from every other action name in the file. This
                        // override is the only behavior the class adds beyond the sendInfo
                        // payload.
                        return "unsendStoresQuery";
                    }
                }

                /// <summary>
                /// Unassigned by default. The caller must set it to a populated SendInfo before the
                /// request carries any filter.
                /// </summary>
                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// The properties carry no summaries, and all of them are strings. dely_gb is the
                /// one filter that lines up with EnumDelyGb below; a caller converts a member to
                /// its number text first, for example "27" for the member valued 27.
                /// </summary>
                public class SendInfo
                {
                    public string stores_fr_dd { get; set; }
                    public string stores_fr_hh { get; set; }
                    public string stores_fr_mm { get; set; }
                    public string stores_to_dd { get; set; }
                    public string stores_to_hh { get; set; }
                    public string stores_to_mm { get; set; }
                    public string stores_receiver { get; set; }
                    public string stores_goodsCode { get; set; }
                    public string stores_orderNo { get; set; }
                    public string stores_entpGoodsNo { get; set; }
                    public string stores_special { get; set; }
                    /// <summary>
                    /// Expects text, so an enum member must be converted first: (int)EnumDelyGb.預設
                    /// gives 21, which ToString turns into "21".
                    /// </summary>
                    public string dely_gb { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Unlike the company query response, the rows here are a plain list of Data with no
            /// decryption step and no dependence on entpPwd.
            /// </summary>
            public class Response : Models.Response
            {
                /// <summary>
                /// Null until filled. A null list and an empty list are different states, and
                /// callers should handle both before iterating.
                /// </summary>
                public List<Data> dataList { get; set; }
                /// <summary>
                /// Holds a masked receiverMask and an unmasked Receiver. Receiver starts with a
                /// capital R, unlike most property names in the file, so code that reads it must
                /// use exactly that spelling; it is a separate property from receiverMask.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 轉單異常標記
                    /// </summary>
                    public string isRedStr { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 收件人簡訊 (220 個字內)
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 門市電碼&門市名稱
                    /// </summary>
                    public string storeIdName { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 錯出貨原因
                    /// </summary>
                    public string reason { get; set; }

                    /// <summary>
                    /// 收件人 (姓+*)
                    /// </summary>
                    public string receiverMask { get; set; }

                    /// <summary>
                    /// 收件人 (未遮蔽姓名)
                    /// </summary>
                    public string Receiver { get; set; }

                    /// <summary>
                    /// 訂單類別
                    /// </summary>
                    public string orderGbStr { get; set; }
                    /// <summary>
                    /// 訊息
                    /// </summary>
                    public string msg { get; set; }

                    /// <summary>
                    /// 最後一次下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 說明
                    /// </summary>
                    public string describeNote { get; set; }

                    /// <summary>
                    /// 消費人 (姓+*)
                    /// </summary>
                    public string custNameMask { get; set; }

                    /// <summary>
                    /// 統一發票號碼
                    /// </summary>
                    public string invoiceNo { get; set; }

                    /// <summary>
                    /// 發票日期
                    /// </summary>
                    public string invoiceDate { get; set; }

                    /// <summary>
                    /// 消費人 ID
                    /// </summary>
                    public string custId { get; set; }

                    /// <summary>
                    /// 外箱包裝
                    /// </summary>
                    public string packYnStr { get; set; }

                    /// <summary>
                    /// 是否需要合併箱子
                    /// </summary>
                    public string boxYn { get; set; }

                    /// <summary>
                    /// 賣場商品銷售價
                    /// </summary>
                    public string salePrice { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// Two names share the value 21: the alias 預設 and the first member. (EnumDelyGb)21
            /// equals both, so comparisons by value cannot tell them apart, and ToString on that
            /// value may print either name.
            /// </summary>
            public enum EnumDelyGb
            {
                /// <summary>
                /// 統一超商 7-11
                /// </summary>
                大智通711 = 21,
                /// <summary>
                /// 萊爾富超商
                /// </summary>
                便利達康 = 23,
                /// <summary>
                /// 全家超商
                /// </summary>
                全家 = 27,
                /// <summary>
                /// 預設值
                /// </summary>
                預設 = 21,
            }
        }

        /// <summary>
        /// 「未出貨」資料核對 (評估回應日)
        /// </summary>
        public class UnsendStoresCheckGoods
        {
            #region Request
            /// <summary>
            /// Batch check of store-pickup orders. Each item must carry an order number, a remark
            /// and a message, because the constructor requires all three.
            /// </summary>
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        // Fixed action name for this check request, returned unchanged on every
                        // call.
                        return "unsendStoresCheckGoods";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Three required strings with no defaults. Each is stored as passed, null
                    /// included, and there is no parameterless constructor to fall back on.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.msgNote = msgNote;
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                    public string msgNote { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Reports outcomes through resultInfo. There are no confirm or combine categories
            /// here, only not-found, message-saving, counsel and zeroing results.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Every count is a string and every list is a nullable array. A caller summing
                /// success and failure counts must parse each one, for example "3" and "1" parse to
                /// a total of 4.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 成功數
                    /// </summary>
                    public string setZeroOkCnt { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗數
                    /// </summary>
                    public string setZeroFailCount { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗單號
                    /// </summary>
                    public string[] setZeroMsgList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料併箱 (門市)
        /// </summary>
        public class UnsendStoresCombineBox
        {
            #region Request
            /// <summary>
            /// Batch request that marks store-pickup orders for combining into one box.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendStoresCombineBox";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// boxYn is taken as an int and stored as its decimal text, so the default 0
                    /// becomes "0" and passing 1 gives "1". Any int is accepted, and nothing limits
                    /// the value to those two.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, int boxYn = 0)
                    {
                        this.completeOrderNo = completeOrderNo;
                        // Performs the conversion here. The home-delivery combine constructor
                        // instead takes boxYn as a string, so the two SendInfo types cannot be
                        // built the same way at call sites.
                        this.boxYn = boxYn.ToString();
                        this.remark5VStr = remark5VStr;
                    }

                    public string completeOrderNo { get; set; }
                    public string boxYn { get; set; }
                    public string remark5VStr { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Outcome categories for combining: not found, succeeded, failed, and orders that
            /// already have a combined box.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Counts and lists are independent properties; an order number may appear in one
                /// list while the matching count is parsed from a separate string.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 併箱成功數
                    /// </summary>
                    public string combineOkCnt { get; set; }

                    /// <summary>
                    /// 併箱失敗數
                    /// </summary>
                    public string combineFailCnt { get; set; }

                    /// <summary>
                    /// 併箱失敗 list
                    /// </summary>
                    public string[] combineFailList { get; set; }

                    /// <summary>
                    /// 歷來訂單已有併箱單號
                    /// </summary>
                    public string combineUsedCnt { get; set; }

                    /// <summary>
                    /// 歷來訂單已有併箱單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料核對完成
        /// </summary>
        public class UnsendStoresFinish
        {
            #region Request
            /// <summary>
            /// Batch request that completes the check of store-pickup orders.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        // Fixed action name for completing the check.
                        return "unsendStoresFinish";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Accepts only the order number; the constructor fixes the remark, so every
                    /// item built this way carries identical remark text.
                    /// </summary>
                    public SendInfo(string completeOrderNo)
                    {
                        this.completeOrderNo = completeOrderNo;
                        // Every item built with this constructor gets the same remark. The
                        // property has a public setter, so a caller can still overwrite it after
                        // construction.
                        this.remark5VStr = "可出貨";
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Adds a repeated-order count and list to the confirm success and failure categories.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// As with the other result types, counts are strings and the arrays stay null
                /// unless populated.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 驗收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 驗收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 驗收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 驗收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }

                    /// <summary>
                    /// 驗收重複訂單數
                    /// </summary>
                    public string confirmRepeatCnt { get; set; }

                    /// <summary>
                    /// 驗收重複訂單號 list
                    /// </summary>
                    public string[] confirmRepeatList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料下超取 (PDF 檔)
        /// </summary>
        public class UnsendStoresPrintPdf
        {
            #region Request
            /// <summary>
            /// Requests a printable document for store-pickup orders, identified by order number
            /// only.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendStoresPrintPdf";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// The order number is the only input; passing null stores null.
                    /// </summary>
                    public SendInfo(string completeOrderNo)
                    {
                        this.completeOrderNo = completeOrderNo;
                    }

                    public string completeOrderNo { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Carries its values directly, without the resultInfo wrapper used by the confirm
            /// responses. pdfData is text that must be converted before it can be written out as a
            /// file.
            /// </summary>
            public class Response : Models.Response
            {
                /// <summary>
                /// 未找到單號數
                /// </summary>
                public string undoCnt { get; set; }

                /// <summary>
                /// 未找到單號 list
                /// </summary>
                public string[] undoList { get; set; }

                /// <summary>
                /// PDF Data(可透過GrabPdf.GetFileByte 轉換成 PDF)
                /// </summary>
                public string pdfData { get; set; }

            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料查詢 (宅配)
        /// </summary>
        public class UnsendThirdQuery
        {
            #region Request
            /// <summary>
            /// Query request for home-delivery unsent orders. It adds order-type, carrier and
            /// temperature filters to the usual from and to time window.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendThirdQuery";
                    }
                }

                /// <summary>
                /// Null until assigned, like the other query payloads.
                /// </summary>
                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// Plain strings with no summaries. third_orderGb, third_delyGb and third_delyTemp
                /// line up with the three enums nested in this Request, each of which a caller
                /// converts to number text before assigning.
                /// </summary>
                public class SendInfo
                {
                    public string third_fr_dd { get; set; }
                    public string third_fr_hh { get; set; }
                    public string third_fr_mm { get; set; }
                    public string third_to_dd { get; set; }
                    public string third_to_hh { get; set; }
                    public string third_to_mm { get; set; }
                    public string third_receiver { get; set; }
                    public string third_goodsCode { get; set; }
                    public string third_orderNo { get; set; }
                    public string third_entpGoodsNo { get; set; }
                    public string third_orderGb { get; set; }
                    public string third_delyGb { get; set; }
                    public string third_delyTemp { get; set; }
                }

                /// <summary>
                /// Declared inside Request, whereas the company query declares its order-type enum
                /// on the operation class. References therefore take the form
                /// UnsendThirdQuery.Request.EnumThirdOrderGb.
                /// </summary>
                public enum EnumThirdOrderGb
                {
                    /// <summary>
                    /// 一般訂單
                    /// </summary>
                    一般訂單 = 10,
                    /// <summary>
                    /// 交換訂單
                    /// </summary>
                    交換配送訂單 = 40
                }

                /// <summary>
                /// Carrier codes 61 to 63; converting with (int) then ToString gives "61", "62" or
                /// "63".
                /// </summary>
                public enum EnumThirdDelyGb
                {
                    /// <summary>
                    /// 宅配通
                    /// </summary>
                    宅配通 = 61,
                    /// <summary>
                    /// 新竹貨運.
                    /// </summary>
                    新竹 = 62,
                    /// <summary>
                    /// 宅急便
                    /// </summary>
                    宅急便 = 63
                }

                /// <summary>
                /// Starts at 1, so default(EnumThirdDelyTemp) is 0, a value with no name. An unset
                /// field of this type converts to "0", not to the first member.
                /// </summary>
                public enum EnumThirdDelyTemp
                {
                    /// <summary>
                    /// 常溫 
                    /// </summary>
                    常溫 = 1,
                    /// <summary>
                    /// 冷凍
                    /// </summary>
                    冷凍 = 2,
                    /// <summary>
                    /// 冷藏
                    /// </summary>
                    冷藏 = 3
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// A plain list of rows, as in the store query response, with no decryption step.
            /// </summary>
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// Adds island delivery and return address fields and scm_msg to the item row.
                /// orderDelyGbName is a plain string, so nothing checks it against the two codes in
                /// its summary.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 是否為紅字發票
                    /// </summary>
                    public string isRedStr { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 預計配送日
                    /// </summary>
                    public string scmDelyDate { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 收件人(姓與＊)
                    /// </summary>
                    public string receiverMask { get; set; }

                    /// <summary>
                    /// 郵遞區號
                    /// </summary>
                    public string postNo { get; set; }

                    /// <summary>
                    /// 收件人地址(遮罩版)
                    /// </summary>
                    public string receiverAddrMask { get; set; }

                    /// <summary>
                    /// 物流宅配類型。
                    /// 1:一般配送。
                    /// 2:離島配送。
                    /// </summary>
                    public string orderDelyGbName { get; set; }

                    /// <summary>
                    /// 離島配送地址郵遞區號
                    /// </summary>
                    public string outplacePost { get; set; }

                    /// <summary>
                    /// 離島配送地址
                    /// </summary>
                    public string outplaceAddr { get; set; }

                    /// <summary>
                    /// 離島退貨郵遞區號
                    /// </summary>
                    public string outplaceRtnPost { get; set; }

                    /// <summary>
                    /// 離島退貨配送地址
                    /// </summary>
                    public string outplaceRtnAddr { get; set; }

                    /// <summary>
                    /// 訂單類別商品
                    /// </summary>
                    public string orderGbStr { get; set; }

                    /// <summary>
                    ///訊息
                    /// </summary>
                    public string msg { get; set; }

                    /// <summary>
                    /// 最後一次下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱(前50個字)
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 說明
                    /// </summary>
                    public string describeNote { get; set; }

                    /// <summary>
                    ///消費人(姓與＊)
                    /// </summary>
                    public string custNameMask { get; set; }

                    /// <summary>
                    /// 統一發票號碼
                    /// </summary>
                    public string invoiceNo { get; set; }

                    /// <summary>
                    /// 發票日期
                    /// </summary>
                    public string invoiceDate { get; set; }

                    /// <summary>
                    /// 消費人ID
                    /// </summary>
                    public string custId { get; set; }

                    /// <summary>
                    /// 是否包裝外箱
                    /// </summary>
                    public string packYnStr { get; set; }

                    /// <summary>
                    /// 是否需要合併箱子
                    /// </summary>
                    public string boxYn { get; set; }

                    /// <summary>
                    /// 回收標記
                    /// </summary>
                    public string claimReason { get; set; }

                    /// <summary>
                    /// 廠商訊息
                    /// </summary>
                    public string scm_msg { get; set; }

                    /// <summary>
                    /// 賣場商品銷售價
                    /// </summary>
                    public string salePrice { get; set; }

                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料核對（評估回應日）-配送方式為【宅配】的單子呼叫此 API
        /// </summary>
        public class UnsendThirdCheckGoods
        {
            #region Request
            /// <summary>
            /// Batch check of home-delivery orders. It adds an optional delivery date and a vendor
            /// message to the fields of the store check.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        // Fixed action name for the home-delivery check.
                        return "unsendThirdCheckGoods";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// The first three arguments are required and stored as given. scmDelyDate and
                    /// scm_msg are optional and default to null.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote, DateTime? scmDelyDate = null, string scm_msg = null)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.msgNote = msgNote;
                        // Same rule as the company confirm constructor, written as a conditional:
                        // null gives an empty string, and a value gives year/month/day text whose
                        // separator follows the current culture.
                        this.scmDelyDate = scmDelyDate == null ? "" : scmDelyDate.Value.ToString("yyyy/MM/dd");
                        this.scm_msg = scm_msg;
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                    public string msgNote { get; set; }
                    public string scmDelyDate { get; set; }
                    public string scm_msg { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Shares the same categories as the store check result.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Each count is a string and each list a nullable array; no category is computed
                /// here.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 成功數
                    /// </summary>
                    public string setZeroOkCnt { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗數
                    /// </summary>
                    public string setZeroFailCount { get; set; }

                    /// <summary>
                    /// 亨通物流單號歸 0 失敗單號
                    /// </summary>
                    public string[] setZeroMsgList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料併箱（宅配）
        /// </summary>
        public class UnsendThirdCombineBox
        {
            #region Request
            /// <summary>
            /// Batch combine request for home delivery.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendThirdCombineBox";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// The argument order is order number, boxYn, then remark, while the store
                    /// combine constructor takes order number, remark, then boxYn. All three
                    /// parameters here are strings, so passing them in the wrong order still
                    /// compiles and silently stores swapped values.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string boxYn, string remark5VStr)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.boxYn = boxYn;
                        this.remark5VStr = remark5VStr;
                    }

                    public string completeOrderNo { get; set; }
                    public string boxYn { get; set; }
                    public string remark5VStr { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Pairs each count with a list, including combineUsedList for orders that already
                /// have a combined box.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 併箱成功數
                    /// </summary>
                    public string combineOkCnt { get; set; }

                    /// <summary>
                    /// 併箱失敗數
                    /// </summary>
                    public string combineFailCnt { get; set; }

                    /// <summary>
                    /// 併箱失敗 list
                    /// </summary>
                    public string[] combineFailList { get; set; }

                    /// <summary>
                    /// 歷來訂單已有併箱單號
                    /// </summary>
                    public string combineUsedCnt { get; set; }

                    /// <summary>
                    /// 歷來訂單已有併箱單號 list
                    /// </summary>
                    public string[] combineUsedList { get; set; }

                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料核對完成（宅配）
        /// </summary>
        public class UnsendThirdFinish
        {
            #region Request
            /// <summary>
            /// Batch request that completes the home-delivery check.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendThirdFinish";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Unlike the store version, the remark is a required argument rather than a
                    /// fixed value, so the caller chooses its text.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 驗收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 驗收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 驗收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 驗收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }

                    /// <summary>
                    /// 驗收重複訂單數
                    /// </summary>
                    public string confirmRepeatCnt { get; set; }

                    /// <summary>
                    /// 驗收重複訂單號 list
                    /// </summary>
                    public string[] confirmRepeatList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」資料下宅配 (PDF 檔)
        /// </summary>
        public class UnsendThirdPrintPdf
        {
            #region Request
            /// <summary>
            /// Print request for home-delivery orders. It mirrors the store print request in shape.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "unsendThirdPrintPdf";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Only the order number is needed to build an item.
                    /// </summary>
                    public SendInfo(string completeOrderNo)
                    {
                        this.completeOrderNo = completeOrderNo;
                    }

                    public string completeOrderNo { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Same shape as the store print response: counts and data sit directly on the
            /// response.
            /// </summary>
            public class Response : Models.Response
            {
                /// <summary>
                /// 未找到單號數
                /// </summary>
                public string undoCnt { get; set; }

                /// <summary>
                /// 未找到單號 list
                /// </summary>
                public string[] undoList { get; set; }

                /// <summary>
                /// PDF Data(可透過GrabPdf.GetFileByte 轉換成 PDF)
                /// </summary>
                public string pdfData { get; set; }

            }
            #endregion
        }

        /// <summary>
        /// 「未出貨」 -- 攔截資料查詢 (全站)
        /// </summary>
        public class StopSendingQuery
        {
            #region Request
            /// <summary>
            /// Site-wide interception query. Its filters are one object with unprefixed names and
            /// no time window, unlike the unsent queries.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "stopSendingQuery";
                    }
                }

                /// <summary>
                /// Null until assigned.
                /// </summary>
                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// delyGb takes the number text of EnumDelyGb declared on this operation class, for
                /// example "6" for the member valued 6.
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 訂單編號
                    /// </summary>
                    public string orderNo { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entp_goods_no { get; set; }

                    /// <summary>
                    /// 配送方式
                    /// </summary>
                    public string delyGb { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Like the company unsent query, the rows arrive encrypted in dataList and come out
            /// through decryptedDataList.
            /// </summary>
            public class Response : Models.Response
            {

                public string dataList { get; set; }
                /// <summary>
                /// Each read repeats the decrypt-and-parse work and returns a new list, so nothing
                /// read earlier is updated when dataList changes.
                /// </summary>
                public List<Data> decryptedDataList
                {
                    get
                    {
                        try
                        {
                            // PadRight leaves a 20-character entpPwd at 20 characters, so the key
                            // length here follows the stored value whenever it exceeds 16. Shorter
                            // values are filled with '0' up to exactly 16.
                            return JsonConvert.DeserializeObject<List<Data>>(StringEncrypt.AESDecrypt(dataList, entpPwd.PadRight(16, '0')), new JsonSerializerSettings { Converters = { new StrictIntConverter() } });//string to json
                        }
                        catch (Exception)
                        {
                            // Swallows every exception. An empty list is the only sign of failure,
                            // just as in the other two decrypting getters.
                            return new List<Data>();
                        }
                    }
                }

                /// <summary>
                /// allowExecuteYN and notAllowReason describe whether interception is permitted.
                /// Both are strings, so callers compare text rather than booleans.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 是否允許攔貨
                    /// </summary>
                    public string allowExecuteYN { get; set; }

                    /// <summary>
                    /// 不允許攔貨原因
                    /// </summary>
                    public string notAllowReason { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 攔貨說明
                    /// </summary>
                    public string returnReason { get; set; }

                    /// <summary>
                    /// 攔貨說明補充
                    /// </summary>
                    public string reasonNote { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 外箱包裝註記
                    /// </summary>
                    public string packYnStr { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// The values 1, 2 and 6 are not contiguous. Casting any other int produces an unnamed
            /// value that still converts to its digits, for example "3".
            /// </summary>
            public enum EnumDelyGb
            {
                /// <summary>
                /// 工廠自配
                /// </summary>
                廠配 = 1,
                /// <summary>
                /// 超商取貨
                /// </summary>
                超取 = 2,
                /// <summary>
                /// 宅配
                /// </summary>
                第三方 = 6
            }
        }

        /// <summary>
        /// 「未出貨」 -- 攔截資料確認 (全站)
        /// </summary>
        public class StopSendingConfirm
        {
            #region Request
            /// <summary>
            /// Batch request that answers each intercepted order with one of two actions.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "stopSendingConfirm";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Takes the action as EnumStopAct and stores it as numeric text, so this
                    /// constructor cannot receive arbitrary words.
                    /// </summary>
                    public SendInfo(string completeOrderNo, EnumStopAct stopAct)
                    {
                        this.completeOrderNo = completeOrderNo;
                        // The cast followed by ToString maps 確定攔貨 to "1" and 來不及攔貨 to "2". An
                        // out-of-range value such as (EnumStopAct)9 is not rejected and becomes
                        // "9".
                        this.stopAct = ((int)stopAct).ToString();
                    }
                    public string completeOrderNo { get; set; }
                    public string stopAct { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Counts interception successes and failures plus not-found orders, each paired with a
            /// list.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 攔貨成功數
                    /// </summary>
                    public string okCnt { get; set; }

                    /// <summary>
                    /// 攔貨成功單號 list
                    /// </summary>
                    public string[] okList { get; set; }

                    /// <summary>
                    /// 攔貨失敗數
                    /// </summary>
                    public string failCnt { get; set; }

                    /// <summary>
                    /// 攔貨失敗單號 list
                    /// </summary>
                    public string[] failList { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// Declared on the operation class and consumed by the SendInfo constructor. Zero has
            /// no name, so default(EnumStopAct) converts to "0".
            /// </summary>
            public enum EnumStopAct
            {
                /// <summary>
                /// 確定攔截
                /// </summary>
                確定攔貨 = 1,
                /// <summary>
                /// 來不及攔截
                /// </summary>
                來不及攔貨 = 2
            }
        }

        /// <summary>
        /// 「新增退貨」資料查詢 (廠配)
        /// </summary>
        public class RecoverCompanyQuery
        {
            #region Request
            /// <summary>
            /// Query request for company-delivery returns. Its SendInfo matches the unsent company
            /// query, except that company_claimGb replaces the order-type and recycle filters.
            /// </summary>
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        return "recoverCompanyQuery";
                    }
                }

                /// <summary>
                /// 新增退貨廠配查詢封包
                /// </summary>
                public SendInfo sendInfo { get; set; }

                /// <summary>
                /// 新增退貨廠配查詢封包
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 下單日期上界年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string company_fr_dd { get; set; }

                    /// <summary>
                    /// 下單日起時結束日 (時) 0~23
                    /// </summary>
                    public string company_fr_hh { get; set; }

                    /// <summary>
                    /// 下單日期起分結束日 (分) 0~59
                    /// </summary>
                    public string company_fr_mm { get; set; }

                    /// <summary>
                    /// 下單日期迄年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string company_to_dd { get; set; }

                    /// <summary>
                    /// 下單日迄時結束日 (時) 0~23
                    /// </summary>
                    public string company_to_hh { get; set; }

                    /// <summary>
                    /// 下單日期迄分結束日 (分) 0~59
                    /// </summary>
                    public string company_to_mm { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string company_receiver { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string company_goodsCode { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string company_orderNo { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string company_entpGoodsNo { get; set; }

                    /// <summary>
                    /// 訂單類別
                    /// </summary>
                    public string company_claimGb { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// The third response type that uses the encrypted dataList pattern.
            /// </summary>
            public class Response : Models.Response
            {
                public string dataList { get; set; }
                public List<Data> decryptedDataList
                {
                    get
                    {
                        try
                        {
                            // Same key derivation as the other two decrypting getters. Changing
                            // the padding character or length here without changing the others
                            // would make the three decrypt with different keys.
                            return JsonConvert.DeserializeObject<List<Data>>(StringEncrypt.AESDecrypt(dataList, entpPwd.PadRight(16, '0')), new JsonSerializerSettings { Converters = { new StrictIntConverter() } });//string to json
                        }
                        catch (Exception)
                        {
                            return new List<Data>();
                        }
                    }
                }

                /// <summary>
                /// Adds returnReason and claimGbStr to the unsent company row. It has no
                /// scmDelyDate, invoice, custId or salePrice fields.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 是否為紅字發票
                    /// </summary>
                    public string isRedStr { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註 (可出貨)
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 配送方式 (超取)
                    /// </summary>
                    public string delyGbStr { get; set; }

                    /// <summary>
                    /// 超取物流單號
                    /// </summary>
                    public string slipNo { get; set; }

                    /// <summary>
                    /// 退貨原因
                    /// </summary>
                    public string returnReason { get; set; }

                    /// <summary>
                    /// 回收標記
                    /// </summary>
                    public string claimGbStr { get; set; }

                    /// <summary>
                    /// 訊息
                    /// </summary>
                    public string msg { get; set; }

                    /// <summary>
                    /// 最後一次已下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 收件人
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 收件人聯絡電話
                    /// </summary>
                    public string receiverTel { get; set; }

                    /// <summary>
                    /// 收件人手機
                    /// </summary>
                    public string receiverMobile { get; set; }

                    /// <summary>
                    /// 郵遞區號
                    /// </summary>
                    public string postNo { get; set; }

                    /// <summary>
                    /// 地址
                    /// </summary>
                    public string receiverAddr { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 說明
                    /// </summary>
                    public string describeNote { get; set; }

                    /// <summary>
                    /// 消費人
                    /// </summary>
                    public string custName { get; set; }

                    /// <summary>
                    /// 外箱包裝
                    /// </summary>
                    public string packYnStr { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// company_claimGb is text; ((int)EnumCompanyClaimGb.一般回收訂單).ToString() gives "30", and
            /// the other member gives "45".
            /// </summary>
            public enum EnumCompanyClaimGb
            {
                /// <summary>
                /// 一般回收訂單
                /// </summary>
                一般回收訂單 = 30,

                /// <summary>
                /// 交換回收訂單
                /// </summary>
                交換回收訂單 = 45
            }
        }

        /// <summary>
        /// 新增退貨資料確認 (廠配)
        /// </summary>
        public class RecoverCompanyConfirm
        {
            #region Request
            /// <summary>
            /// Batch confirmation for company-delivery returns. Each item may also carry picture
            /// file references.
            /// </summary>
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        return "recoverCompanyConfirm";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// picFileList is optional and is stored as the same array reference, not a
                    /// copy, so changing that array afterwards also changes the item.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote, string delyGbStr, string slipNo, string[] picFileList = null)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.picFileList = picFileList;
                        this.msgNote = msgNote;
                        this.delyGbStr = delyGbStr;
                        this.slipNo = slipNo;
                    }

                    public string completeOrderNo { get; set; }
                    public string remark5VStr { get; set; }
                    public string[] picFileList { get; set; }
                    public string msgNote { get; set; }
                    public string delyGbStr { get; set; }
                    public string slipNo { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Extends the confirm categories with counsel-picture failures and
            /// abnormal-application counts.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Every count is a string; the arrays stay null unless populated.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 驗收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 驗收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 驗收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 驗收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗數
                    /// </summary>
                    public string addCounselFileFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗單號 list
                    /// </summary>
                    public string[] addCounselFileFailList { get; set; }

                    /// <summary>
                    /// 新增異常申請成功數
                    /// </summary>
                    public string addAbnormaOkCnt { get; set; }

                    /// <summary>
                    /// 新增異常申請失敗數
                    /// </summary>
                    public string addAbnormaFailCnt { get; set; }

                    /// <summary>
                    /// 新增異常申請失敗單號 list
                    /// </summary>
                    public string[] addAbnormaFailList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        ///「新增退貨」資料查詢 (門市)
        /// </summary>
        public class RecoverStoresQuery
        {
            #region  Request
            /// <summary>
            /// Store return query. Its doAction override sits on one line but behaves exactly like
            /// the longer forms used elsewhere.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction { get { return "recoverStoresQuery"; } }

                /// <summary>
                /// 新增退貨廠配查詢封包
                /// </summary>
                public SendInfo sendInfo { get; set; }

                /// <summary>
                /// 新增退貨廠配查詢封包
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 下單日期上界     年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string stores_fr_dd { get; set; }

                    /// <summary>
                    /// 下單起期        時結束日 (時) 0~23
                    /// </summary>
                    public string stores_fr_hh { get; set; }

                    /// <summary>
                    /// 下單起期        分結束日 (分) 0~59
                    /// </summary>
                    public string stores_fr_mm { get; set; }

                    /// <summary>
                    /// 下單日期下界     年結束日 (yyyy/MM/dd)
                    /// </summary>
                    public string stores_to_dd { get; set; }

                    /// <summary>
                    /// 下單迄期        時結束日 (時) 0~23
                    /// </summary>
                    public string stores_to_hh { get; set; }

                    /// <summary>
                    /// 下單迄期        分結束日 (分) 0~59
                    /// </summary>
                    public string stores_to_mm { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string stores_receiver { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string stores_goodsCode { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string stores_orderNo { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string stores_entpGoodsNo { get; set; }

                    /// <summary>
                    /// 訂單類別
                    /// </summary>
                    public string stores_claimGb { get; set; }

                    /// <summary>
                    /// 超商取貨統一編碼
                    /// </summary>
                    public string dely_gb { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// A plain list of rows, with no decryption.
            /// </summary>
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// storeAddr is the row's store field; every value here is a string, including the
                /// quantity and the price.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 是否為紅字發票
                    /// </summary>
                    public string isRedStr { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 配送方式
                    /// </summary>
                    public string delyGbStr { get; set; }

                    /// <summary>
                    /// 超取物流單號
                    /// </summary>
                    public string slipNo { get; set; }

                    /// <summary>
                    /// 退貨原因
                    /// </summary>
                    public string returnReason { get; set; }

                    /// <summary>
                    /// 回收標記
                    /// </summary>
                    public string claimGbStr { get; set; }

                    /// <summary>
                    /// 訊息
                    /// </summary>
                    public string msg { get; set; }

                    /// <summary>
                    /// 最後一次已下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 收件人 (姓+*)
                    /// </summary>
                    public string receiverMask { get; set; }

                    /// <summary>
                    /// 門市電碼&門市名稱
                    /// </summary>
                    public string storeAddr { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 說明
                    /// </summary>
                    public string describeNote { get; set; }

                    /// <summary>
                    /// 消費人 (姓+*)
                    /// </summary>
                    public string custNameMask { get; set; }

                    /// <summary>
                    /// 外箱包裝
                    /// </summary>
                    public string packYnStr { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// 超商配送方式列舉參考
            /// </summary>
            public enum EnumDelyGb
            {
                /// <summary>
                /// 統一超商 7-11
                /// </summary>
                統一711 = 21,
                /// <summary>
                /// 萊爾富超商
                /// </summary>
                便利達康 = 23,
                /// <summary>
                /// 全家超商
                /// </summary>
                全家 = 27
            }

            /// <summary>
            /// Uses the same values as the other claim enums, 30 and 45, but is a separate type, so
            /// a value of one cannot be assigned to another without a cast.
            /// </summary>
            public enum EnumStoreClaimGb
            {
                /// <summary>
                /// 一般回收訂單
                /// </summary>
                一般回收訂單 = 30,

                /// <summary>
                /// 交換回收訂單
                /// </summary>
                交換回收訂單 = 45
            }
        }

        /// <summary>
        ///「新增退貨」資料查詢 (宅配)
        /// </summary>
        public class RecoverThirdQuery
        {
            #region Request
            /// <summary>
            /// Home-delivery return query. It adds carrier and status filters.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "recoverThirdQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// third_claimGb, third_delyGb and third_status take the number text of
                /// EnumThirdClaimGb, EnumThirdDelyGb and EnumThirdStatus. Here those enums sit on
                /// the operation class rather than inside Request.
                /// </summary>
                public class SendInfo
                {
                    public string third_fr_dd { get; set; }
                    public string third_fr_hh { get; set; }
                    public string third_fr_mm { get; set; }
                    public string third_to_dd { get; set; }
                    public string third_to_hh { get; set; }
                    public string third_to_mm { get; set; }
                    public string third_receiver { get; set; }
                    public string third_goodsCode { get; set; }
                    public string third_orderNo { get; set; }
                    public string third_entpGoodsNo { get; set; }
                    public string third_claimGb { get; set; }
                    public string third_delyGb { get; set; }
                    public string third_status { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// Addr and Msg start with capitals, unlike receiverAddr and msg in the other rows,
                /// so code reading these must use exactly these names.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 地址
                    /// </summary>
                    public string Addr { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slipNo { get; set; }

                    /// <summary>
                    /// 退貨原因
                    /// </summary>
                    public string returnReason { get; set; }

                    /// <summary>
                    /// 回收標記
                    /// </summary>
                    public string claimGbStr { get; set; }

                    /// <summary>
                    /// 訊息
                    /// </summary>
                    public string Msg { get; set; }

                    /// <summary>
                    /// 最後一次已下單日
                    /// </summary>
                    public string lastPricDate { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string delyHopeDate { get; set; }

                    /// <summary>
                    /// 收件人 (姓+*)
                    /// </summary>
                    public string receiverMask { get; set; }

                    /// <summary>
                    /// 商品代號
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 賣場售價
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// 外箱包裝
                    /// </summary>
                    public string packYnStr { get; set; }
                }
            }
            #endregion

            public enum EnumThirdClaimGb
            {
                /// <summary>
                /// 一般回收訂單
                /// </summary>
                一般回收訂單 = 30,

                /// <summary>
                /// 交換回收訂單
                /// </summary>
                交換回收訂單 = 45
            }

            /// <summary>
            /// Same carrier codes as UnsendThirdQuery.Request.EnumThirdDelyGb, but a distinct type.
            /// </summary>
            public enum EnumThirdDelyGb
            {
                /// <summary>
                /// 宅配通
                /// </summary>
                宅配通 = 61,
                /// <summary>
                /// 新竹貨運
                /// </summary>
                新竹 = 62,
                /// <summary>
                /// 宅急便
                /// </summary>
                宅急便 = 63
            }

            /// <summary>
            /// Starts at 2, so 0 and 1 have no names; an unset value of this type converts to "0".
            /// </summary>
            public enum EnumThirdStatus
            {
                物流回收中 = 2,
                商品已退回供應商 = 3,
                已回收確認 = 4,
                回收異常 = 5
            }
        }

        /// <summary>
        ///「新增退貨資料確認」（門市）
        /// </summary>
        public class RecoverStoresConfirm
        {
            #region  Request
            /// <summary>
            /// Store return confirmation. Unlike the company version, it has no picture list.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "recoverStoresConfirm";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// All five arguments are required strings and are stored exactly as passed,
                    /// null included.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote, string delyGbStr, string slipNo)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.msgNote = msgNote;
                        this.delyGbStr = delyGbStr;
                        this.slipNo = slipNo;
                    }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }

                    /// <summary>
                    /// 配送方式
                    /// </summary>
                    public string delyGbStr { get; set; }

                    /// <summary>
                    /// 超取物流單號
                    /// </summary>
                    public string slipNo { get; set; }
                }
            }
            #endregion

            #region Response
            /// <summary>
            /// Result categories match the company return confirm result.
            /// </summary>
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 驗收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 驗收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 驗收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 驗收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗數
                    /// </summary>
                    public string addCounselFileFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗單號 list
                    /// </summary>
                    public string[] addCounselFileFailList { get; set; }

                    /// <summary>
                    /// 新增異常申請成功數
                    /// </summary>
                    public string addAbnormaOkCnt { get; set; }

                    /// <summary>
                    /// 新增異常申請失敗數
                    /// </summary>
                    public string addAbnormaFailCnt { get; set; }

                    /// <summary>
                    /// 新增異常申請失敗單號 list
                    /// </summary>
                    public string[] addAbnormaFailList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        ///「新增退貨」-- 資料更新 (宅配)
        /// </summary>
        public class RecoverThirdSaveMsg
        {
            #region Request
            /// <summary>
            /// 新增退貨宅配更新訂單封包
            /// </summary>
            public class Request : Models.Request
            {

                /// <summary>
                /// Action name for the home-delivery return message update.
                /// </summary>
                public override string doAction
                {
                    get
                    {
                        return "recoverThirdSaveMsg";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// picFileList defaults to null, and an array passed in is kept by reference.
                    /// </summary>
                    public SendInfo(string completeOrderNo, string remark5VStr, string msgNote, string[] picFileList = null)
                    {
                        this.completeOrderNo = completeOrderNo;
                        this.remark5VStr = remark5VStr;
                        this.picFileList = picFileList;
                        this.msgNote = msgNote;
                    }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }

                    /// <summary>
                    /// 圖檔 URL
                    /// </summary>
                    public string[] picFileList { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msgNote { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Covers message, counsel and counsel-picture outcomes only; there are no confirm
                /// counts.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 紀錄簡訊與買家因應點成功數
                    /// </summary>
                    public string saveMsgOkCnt { get; set; }

                    /// <summary>
                    /// 紀錄簡訊與買家因應點失敗數
                    /// </summary>
                    public string saveMsgFailCnt { get; set; }
                    /// <summary>
                    /// 紀錄簡訊與買家因應點成失敗單號 list
                    /// </summary>
                    public string[] saveMsgFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯成功數
                    /// </summary>
                    public string addCounselOkCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗數
                    /// </summary>
                    public string addCounselFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯失敗單號 list
                    /// </summary>
                    public string[] addCounselFailList { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗數
                    /// </summary>
                    public string addCounselFileFailCnt { get; set; }

                    /// <summary>
                    /// 新增抗辯圖片失敗單號 list
                    /// </summary>
                    public string[] addCounselFileFailList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        ///「新增退貨」-- 回收確認 (宅配)
        /// </summary>
        public class RecoverThirdConfirm
        {
            #region Request
            /// <summary>
            /// Home-delivery return receipt confirmation.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "recoverThirdConfirm";
                    }
                }

                public List<SendInfo> sendInfoList { get; set; }
                public class SendInfo
                {
                    /// <summary>
                    /// Only the order number is accepted; the constructor presets the remark.
                    /// </summary>
                    public SendInfo(string completeOrderNo)
                    {
                        this.completeOrderNo = completeOrderNo;
                        // Every item carries this same remark unless the public setter is used
                        // afterwards.
                        this.remark5VStr = "確認回收";
                    }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5VStr { get; set; }
                }
            }
            #endregion

            #region  Response
            public class Response : Models.Response
            {
                public ResultInfo resultInfo { get; set; }
                /// <summary>
                /// Adds counts for orders not yet at the logistics center or still in progress to
                /// the usual confirm categories.
                /// </summary>
                public class ResultInfo
                {
                    /// <summary>
                    /// 未找到單號數
                    /// </summary>
                    public string undoCnt { get; set; }

                    /// <summary>
                    /// 未找到單號 list
                    /// </summary>
                    public string[] undoList { get; set; }

                    /// <summary>
                    /// 確認回收成功數
                    /// </summary>
                    public string confirmOkCnt { get; set; }

                    /// <summary>
                    /// 確認回收成功單號 list
                    /// </summary>
                    public string[] confirmOkList { get; set; }

                    /// <summary>
                    /// 確認回收失敗數
                    /// </summary>
                    public string confirmFailCnt { get; set; }

                    /// <summary>
                    /// 確認回收失敗單號 list
                    /// </summary>
                    public string[] confirmFailList { get; set; }

                    /// <summary>
                    /// 未至物流中心或作業中確認回收數
                    /// </summary>
                    public string confirmNotOutCnt { get; set; }

                    /// <summary>
                    ///未至物流中心或作業中確認回收單號 list
                    /// </summary>
                    public string[] confirmNotOutList { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 「出貨暨回收」資料查詢 (廠配)
        /// </summary>
        public class SendingCompanyQuery
        {
            #region Request
            /// <summary>
            /// Company sending-and-recovery query; its filter names are camelCase and unprefixed.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "sendingCompanyQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// The from and to ends are each split into date, hour and minute strings. status
                /// takes the number text of EnumStatus, for example "2".
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 起date
                    /// </summary>
                    public string fromDate { get; set; }

                    /// <summary>
                    /// 起hour
                    /// </summary>
                    public string fromHour { get; set; }

                    /// <summary>
                    /// 起minute
                    /// </summary>
                    public string fromMinute { get; set; }

                    /// <summary>
                    /// 迄date
                    /// </summary>
                    public string toDate { get; set; }

                    /// <summary>
                    /// 迄hour
                    /// </summary>
                    public string toHour { get; set; }

                    /// <summary>
                    /// 迄minute
                    /// </summary>
                    public string toMinute { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string qryGoodsCode { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entpGoodsCode { get; set; }

                    /// <summary>
                    /// MOMO 訂單編號
                    /// </summary>
                    public string orderNo { get; set; }

                    /// <summary>
                    /// 出貨暨回收狀態
                    /// </summary>
                    public string status { get; set; }
                }
            }
            #endregion

            #region  Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// Row names use snake_case, such as slip_no and remark5_vStr, unlike the camelCase
                /// rows of the unsent queries, so code that reads both must map the names.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 物流單號序號
                    /// </summary>
                    public string slip_i_no { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slip_no { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註 (可出貨)
                    /// </summary>
                    public string remark5_vStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msg_note { get; set; }

                    /// <summary>
                    /// 預計配送日
                    /// </summary>
                    public string scm_dely_date { get; set; }

                    /// <summary>
                    /// 未顯示，固定回傳空值 
                    /// </summary>
                    public string dely_hope_date { get; set; }

                    /// <summary>
                    /// 訂單類別商品
                    /// </summary>
                    public string order_gb_str { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goods_code { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entp_goods_no { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goods_name { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsdt_code { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsdt_info { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 消費人名遮罩(姓與＊)
                    /// </summary>
                    public string cust_name_mask { get; set; }

                    /// <summary>
                    /// 收件人名遮罩(姓與＊)	
                    /// </summary>
                    public string receiver_mask { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// Two states, 1 and 2; 0 has no name.
            /// </summary>
            public enum EnumStatus
            {
                /// <summary>
                /// 已印單+印單檢貨中
                /// </summary>
                已印單 = 1,

                /// <summary>
                /// 配送中
                /// </summary>
                配送中 = 2,
            }
        }

        /// <summary>
        /// 「出貨暨回收」資料查詢 (門市)
        /// </summary>
        public class SendingStoresQuery
        {
            #region Request
            /// <summary>
            /// Store sending query; it uses the same filters as the company one plus dely_gb.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "sendingStoresQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// status pairs with this class's EnumStatus, which has five values rather than the
                /// two in the company version.
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 起date
                    /// </summary>
                    public string fromDate { get; set; }

                    /// <summary>
                    /// 起hour
                    /// </summary>
                    public string fromHour { get; set; }

                    /// <summary>
                    /// 起minute
                    /// </summary>
                    public string fromMinute { get; set; }

                    /// <summary>
                    /// 迄date
                    /// </summary>
                    public string toDate { get; set; }

                    /// <summary>
                    /// 迄hour
                    /// </summary>
                    public string toHour { get; set; }

                    /// <summary>
                    /// 迄minute
                    /// </summary>
                    public string toMinute { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string qryGoodsCode { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entpGoodsCode { get; set; }

                    /// <summary>
                    /// MOMO 訂單編號
                    /// </summary>
                    public string orderNo { get; set; }

                    /// <summary>
                    /// 出貨暨回收狀態
                    /// </summary>
                    public string status { get; set; }

                    /// <summary>
                    /// 配送方式
                    /// </summary>
                    public string dely_gb { get; set; }
                }
            }
            #endregion

            #region  Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// create_date and overDays are strings and must be parsed before any date or
                /// day-count calculation.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 物流單號序號
                    /// </summary>
                    public string slip_i_no { get; set; }

                    /// <summary>
                    /// 門市電碼
                    /// </summary>
                    public string storeId { get; set; }

                    /// <summary>
                    /// 門市名稱
                    /// </summary>
                    public string storeName { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slip_no { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5_vStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msg_note { get; set; }

                    /// <summary>
                    /// 訂單建立日期
                    /// </summary>
                    public string create_date { get; set; }

                    /// <summary>
                    /// 逾期天數
                    /// </summary>
                    public string overDays { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string dely_hope_date { get; set; }

                    /// <summary>
                    /// 是否需要合併箱子
                    /// </summary>
                    public string box_yn { get; set; }

                    /// <summary>
                    /// 訂單類別商品
                    /// </summary>
                    public string order_gb_str { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goods_code { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entp_goods_no { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goods_name { get; set; }

                    /// <summary>
                    /// 商品 12碼
                    /// </summary>
                    public string goodsdt_code { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsdt_info { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 消費人名遮罩(姓與＊)
                    /// </summary>
                    public string cust_name_mask { get; set; }

                    /// <summary>
                    /// 收件人名遮罩(姓與＊)	
                    /// </summary>
                    public string receiver_mask { get; set; }

                    /// <summary>
                    /// 出貨暨回收狀態
                    /// </summary>
                    public string code_name { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// The same three store values as the other store enums, declared again as a separate
            /// type.
            /// </summary>
            public enum EnumDelyGb
            {
                /// <summary>
                /// 統一超商 7-11
                /// </summary>
                統一711 = 21,
                /// <summary>
                /// 萊爾富超商
                /// </summary>
                便利達康 = 23,
                /// <summary>
                /// 全家超商
                /// </summary>
                全家 = 27
            }

            /// <summary>
            /// Values 1 to 5, each assigned explicitly; (int)待客戶取件 gives 4.
            /// </summary>
            public enum EnumStatus
            {
                /// <summary>
                /// 已印單待驗收
                /// </summary>
                已印單待驗收 = 1,

                /// <summary>
                /// 已印單未到貨
                /// </summary>
                已印單未到貨 = 2,

                /// <summary>
                /// 商品驗退需重新出貨
                /// </summary>
                商品驗退需重新出貨 = 3,

                /// <summary>
                /// 商品配達門市待客戶取件
                /// </summary>
                待客戶取件 = 4,

                /// <summary>
                /// 進驗尚未配達門市
                /// </summary>
                進驗尚未配達門市 = 5
            }
        }

        /// <summary>
        /// 「出貨暨回收」資料查詢 (宅配)
        /// </summary>
        public class SendingThirdQuery
        {
            #region Request
            /// <summary>
            /// Home-delivery sending query; logistics takes a carrier code.
            /// </summary>
            public class Request : Models.Request
            {

                public override string doAction
                {
                    get
                    {
                        return "sendingThirdQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// logistics pairs with EnumLogistics; for example, the member valued 62 becomes
                /// "62".
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// 起date
                    /// </summary>
                    public string fromDate { get; set; }

                    /// <summary>
                    /// 起hour
                    /// </summary>
                    public string fromHour { get; set; }

                    /// <summary>
                    /// 起minute
                    /// </summary>
                    public string fromMinute { get; set; }

                    /// <summary>
                    /// 迄date
                    /// </summary>
                    public string toDate { get; set; }

                    /// <summary>
                    /// 迄hour
                    /// </summary>
                    public string toHour { get; set; }

                    /// <summary>
                    /// 迄minute
                    /// </summary>
                    public string toMinute { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string qryGoodsCode { get; set; }

                    /// <summary>
                    /// 收件人姓名
                    /// </summary>
                    public string receiver { get; set; }

                    /// <summary>
                    /// 出貨暨回收狀態
                    /// </summary>
                    public string status { get; set; }

                    /// <summary>
                    /// MOMO 訂單編號
                    /// </summary>
                    public string orderNo { get; set; }

                    /// <summary>
                    /// 物流宅配起代號
                    /// </summary>
                    public string logistics { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entpGoodsCode { get; set; }
                }
            }
            #endregion

            #region  Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// Includes island delivery and return fields and carrier-type strings, all as
                /// text.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 物流單號序號
                    /// </summary>
                    public string slip_i_no { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slip_no { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 備註
                    /// </summary>
                    public string remark5_vStr { get; set; }

                    /// <summary>
                    /// 簡訊
                    /// </summary>
                    public string msg_note { get; set; }

                    /// <summary>
                    /// 客戶期望到貨日
                    /// </summary>
                    public string dely_hope_date { get; set; }

                    /// <summary>
                    /// 宅配核收簡訊
                    /// </summary>
                    public string scm_msg { get; set; }

                    /// <summary>
                    /// 訂單建立日期
                    /// </summary>
                    public string create_date { get; set; }

                    /// <summary>
                    /// 逾期天數
                    /// </summary>
                    public string overDays { get; set; }

                    /// <summary>
                    /// 預計配送日
                    /// </summary>
                    public string scm_dely_date { get; set; }

                    /// <summary>
                    /// 是否需要合併箱子
                    /// </summary>
                    public string box_yn { get; set; }

                    /// <summary>
                    /// 訂單類別商品
                    /// </summary>
                    public string order_gb_str { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goods_code { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entp_goods_no { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goods_name { get; set; }

                    /// <summary>
                    /// 商品 10 碼
                    /// </summary>
                    public string goodsdt_code { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsdt_info { get; set; }

                    /// <summary>
                    /// 購買數量
                    /// </summary>
                    public string syslast { get; set; }

                    /// <summary>
                    /// 消費人名遮罩(姓與＊)
                    /// </summary>
                    public string cust_name_mask { get; set; }

                    /// <summary>
                    /// 收件人名遮罩(姓與＊)
                    /// </summary>
                    public string receiver_mask { get; set; }

                    /// <summary>
                    /// 出貨暨回收狀態
                    /// </summary>
                    public string code_name { get; set; }

                    /// <summary>
                    /// 物流宅配類型
                    /// </summary>
                    public string dely_gbStr { get; set; }

                    /// <summary>
                    /// 離島配送地址郵遞區號
                    /// </summary>
                    public string outplace_post { get; set; }

                    /// <summary>
                    /// 離島配送地址
                    /// </summary>
                    public string outplace_addr { get; set; }

                    /// <summary>
                    /// 離島退貨配送方式
                    /// </summary>
                    public string outplace_rtn_dely_gbStr { get; set; }

                    /// <summary>
                    /// 離島退貨郵遞區號
                    /// </summary>
                    public string outplace_rtn_post { get; set; }

                    /// <summary>
                    /// 離島退貨配送地址
                    /// </summary>
                    public string outplace_rtn_addr { get; set; }
                }
            }
            #endregion

            /// <summary>
            /// No summaries; uses the same two numbers as the company EnumStatus.
            /// </summary>
            public enum EnumStatus
            {
                已印單 = 1,
                配送中 = 2
            }

            /// <summary>
            /// Carrier codes 61 to 63 again, under a different type name.
            /// </summary>
            public enum EnumLogistics
            {
                /// <summary>
                /// 宅配通
                /// </summary>
                宅配通 = 61,
                /// <summary>
                /// 新竹貨運.
                /// </summary>
                新竹貨運 = 62,
                /// <summary>
                /// 宅急便
                /// </summary>
                宅急便 = 63
            }
        }

        /// <summary>
        /// 「訂單轉單」資料查詢 (宅配)
        /// </summary>
        public class OrderBackQuery
        {
            #region Request
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        return "orderBackQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// The filters are an order number and a slip number, both strings and null until
                /// set.
                /// </summary>
                public class SendInfo
                {
                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string orderNo { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slipNo { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// slip_I_No uses a capital I, unlike slip_i_no in the sending rows.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// 序號 (同一訂單編號下的不同商品)
                    /// </summary>
                    public string itemNo { get; set; }

                    /// <summary>
                    /// 物流單號序號
                    /// </summary>
                    public string slip_I_No { get; set; }

                    /// <summary>
                    /// 物流單號
                    /// </summary>
                    public string slipNo { get; set; }

                    /// <summary>
                    /// momo 訂單編號
                    /// </summary>
                    public string completeOrderNo { get; set; }

                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品名稱
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string goodsDtCode { get; set; }

                    /// <summary>
                    /// 商品選項
                    /// </summary>
                    public string goodsDtInfo { get; set; }
                }
            }
            #endregion
        }

        /// <summary>
        /// 大宗新增出貨資料查詢
        /// </summary>
        public class OrderGoodsQuery
        {
            #region Request
            /// <summary>
            /// Bulk goods query filtered by a date range and product codes.
            /// </summary>
            public class Request : Models.Request
            {
                public override string doAction
                {
                    get
                    {
                        return "orderGoodsQuery";
                    }
                }

                public SendInfo sendInfo { get; set; }
                /// <summary>
                /// stDate and edDate are single strings with no hour or minute parts, unlike the
                /// other queries.
                /// </summary>
                public class SendInfo
                {

                    /// <summary>
                    /// 起始日期
                    /// </summary>
                    public string stDate { get; set; }


                    /// <summary>
                    /// 結束日期
                    /// </summary>
                    public string edDate { get; set; }


                    /// <summary>
                    /// 商品 6 碼
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// 商品 12 碼
                    /// </summary>
                    public string entpGoodsNo { get; set; }
                }
            }
            #endregion

            #region Response
            public class Response : Models.Response
            {
                public List<Data> dataList { get; set; }
                /// <summary>
                /// orderQty and claimQty are strings; parse them before subtracting, so "5" and "2"
                /// leave 3.
                /// </summary>
                public class Data
                {
                    /// <summary>
                    /// goodsCode
                    /// </summary>
                    public string goodsCode { get; set; }

                    /// <summary>
                    /// entpGoodsNo
                    /// </summary>
                    public string entpGoodsNo { get; set; }

                    /// <summary>
                    /// goodsName
                    /// </summary>
                    public string goodsName { get; set; }

                    /// <summary>
                    /// goodsDtInfo
                    /// </summary>
                    public string goodsDtInfo { get; set; }

                    /// <summary>
                    /// buyPrice
                    /// </summary>
                    public string buyPrice { get; set; }

                    /// <summary>
                    /// orderQty
                    /// </summary>
                    public string orderQty { get; set; }

                    /// <summary>
                    /// claimQty
                    /// </summary>
                    public string claimQty { get; set; }

                }
            }
            #endregion


        }
    }
}
