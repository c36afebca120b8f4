/*
 * Talks to an e-invoice REST service and prepares related local data. Each request method builds
 * its own RestClient with HTTP basic authentication from the url, user and password passed in, and
 * sends one JSON, query or file request. Most of them read a JSON reply, where a blank body or an
 * ExceptionMessage or Message property means failure. Results come back through ref strings, with
 * a bool return and errMessage for errors, and no state is kept between calls. The class also
 * checks eight-digit business identifiers by weighted digit sums, fills exchange rates into a
 * DataTable, and hands shipping-slip data to PrintTools for PDF output.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using RestSharp;
using RestSharp.Authenticators;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace EZInvoice
{
    /// <summary>
    /// Has no fields, so an instance carries no client-side state and each method stands on its
    /// own.
    /// </summary>
    public class InvoiceClient
    {
        /// <summary>
        /// Returns true when the service answers strInvNumber with a non-blank body that lacks an
        /// ExceptionMessage property. The body is otherwise discarded, so this works only as an
        /// existence and reachability check. A blank body yields a fixed connection-failure
        /// message. A non-JSON body or an exception from the call reaches errMessage through the
        /// catch.
        /// </summary>
        public bool fun_Sel_InvoiceNumber(string strUrl, string strUser, string strPW, string strInvNumber, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl) { Authenticator = new HttpBasicAuthenticator(strUser, strPW) };
                var request = new RestRequest("API/B2C/Invoice/{id}", Method.GET);
                // The invoice number replaces the {id} placeholder in the resource path.
                request.AddUrlSegment("id", strInvNumber);
                IRestResponse response = client.Execute(request);
                var content = response.Content;
                // Trim makes a body of only whitespace count as blank, and a blank body is
                // reported as a failed connection without being parsed.
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!開立發票";
                    return false;
                }
                // If the body is not a JSON object this throws, and the catch below turns the
                // exception text into errMessage.
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);

                // Only the presence of ExceptionMessage signals a service error, and any other
                // JSON object counts as success whatever it contains.
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
        }
        /// <summary>
        /// Issues a B2C invoice from three tables. The first row of dtSeller supplies seller data
        /// plus carrier ids, amounts and remark, the first row of dtBuyer supplies the buyer, and
        /// every row of dtItem becomes one detail line. On success the invoice number, date and
        /// time from the reply go to the ref strings. Only ApplicationException is caught, so other
        /// exceptions, such as those from an empty table, a missing column or an unparsable reply,
        /// reach the caller instead of errMessage.
        /// </summary>
        public
         bool
         fun_Add_InvoiceB2C_MP(DataTable dtSeller, DataTable dtBuyer, DataTable dtItem, string strUrl, string strUser, string strPW,
             ref string refInvNu, ref string refInvDate, ref string refInvTime,
             ref string errMessage)
        {
            try
            {
                // refInvNu is cleared first so a failed call never leaves an earlier number in it.
                // refInvDate and refInvTime keep their incoming values until success.
                refInvNu = "";
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2C/Invoice", Method.POST);
                request.AddHeader("Content-type", "application/json");
                // With the JSON request format, AddJsonBody below serializes the anonymous object
                // as the request body.
                request.RequestFormat = DataFormat.Json;

                // Cell values are passed as objects without conversion, so the JSON type of each
                // field follows the column type. An empty dtItem sends an empty Details array.
                List<object> vo = new List<object>();
                foreach (DataRow dr in dtItem.Rows)
                {
                    vo.Add(new
                    {
                        Description = dr["Description"],
                        UnitPrice = dr["UnitPrice"],
                        Quantity = dr["Quantity"],
                        Amount = dr["Amount"],
                        Unit = dr["Unit"],
                    });
                }

                // OrderId, TaxRate, TaxType, TaxCalculation and RandomNumber are fixed literals in
                // this body. The amount fields are sent as stored in the first dtSeller row and
                // are not recomputed from the detail lines.
                var body = new
                {
                    OrderId = 1,
                    //卖方
                    Seller = new
                    {
                        Identifier = dtSeller.Rows[0]["Identifier"],
                        Name = dtSeller.Rows[0]["Name"],
                        Address = dtSeller.Rows[0]["Address"]
                    },
                    //買方 
                    Buyer = new
                    {
                        Identifier = dtBuyer.Rows[0]["Identifier"],
                        Name = dtBuyer.Rows[0]["Name"],
                    },
                    TaxRate = 0.05m,
                    TaxType = "07",
                    //是否內含法定營業稅(Y/N)
                    TaxCalculation = "N",
                    RandomNumber = "3J0002",
                    CarrierId1 = dtSeller.Rows[0]["CarrierID1"],
                    CarrierId2 = dtSeller.Rows[0]["CarrierID2"],
                    SalesAmount = dtSeller.Rows[0]["SalesAmount"],
                    TaxAmount = dtSeller.Rows[0]["TaxAmount"],
                    TotalAmount = dtSeller.Rows[0]["TotalAmount"],
                    Remark = dtSeller.Rows[0]["mainremark"],
                    Details = vo,


                };

                request.AddJsonBody(body);

                IRestResponse response = client.Execute(request);
                var content = response.Content;
                // Same reply handling as fun_Sel_InvoiceNumber: a blank body is a connection
                // failure and an ExceptionMessage property is a service error.
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!開立發票";
                    return false;
                }
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }
                // These three properties are read without presence checks. A missing one makes the
                // indexer yield null, and ToString then throws a NullReferenceException, which
                // this ApplicationException catch does not handle.
                refInvNu = Result["InvoiceNumber"].ToString().Trim();
                refInvDate = Result["InvoiceDate"].ToString().Trim();
                refInvTime = Result["InvoiceTime"].ToString().Trim();
            }
            catch (ApplicationException ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Issues a B2C invoice like fun_Add_InvoiceB2C_MP, but derives TaxType from the amounts
        /// and picks one of two request bodies depending on whether the seller row holds a carrier
        /// id or an NPOBAN value. The incoming refInvDate is sent as InvoiceDate, so the caller
        /// sets the date before the call and receives the service's date afterward, while
        /// refInvTime is output only. Only ApplicationException is caught, and its message gets a
        /// fixed prefix.
        /// </summary>
        public bool fun_Add_InvoiceB2C(DataTable dtSeller, DataTable dtBuyer, DataTable dtItem, string strUrl, string strUser, string strPW,
            ref string refInvNu, ref string refInvDate, ref string refInvTime,
            ref string errMessage)
        {
            try
            {
                refInvNu = "";
                // taxRate is what gets sent as TaxType. It stays 1 unless FreeTaxSalesAmount is
                // positive, and then it becomes 3 when SalesAmount is zero and 9 when SalesAmount
                // is also positive. Example: 50 and 0 give 3, 50 and 200 give 9, and 0 and 200
                // keep 1. A negative SalesAmount with a positive free amount matches neither test
                // and keeps 1.
                int taxRate = 1;
                // Both cells go through ToString and CDBL_X, so DBNull, blank or non-numeric
                // values count as 0 in these tests.
                if (CDBL_X(dtSeller.Rows[0]["FreeTaxSalesAmount"].ToString()) > 0 && CDBL_X(dtSeller.Rows[0]["SalesAmount"].ToString()) == 0)
                {
                    taxRate = 3;
                }
                if (CDBL_X(dtSeller.Rows[0]["FreeTaxSalesAmount"].ToString()) > 0 && CDBL_X(dtSeller.Rows[0]["SalesAmount"].ToString()) > 0)
                {
                    taxRate = 9;
                }
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2C/Invoice", Method.POST);
                request.AddHeader("Content-type", "application/json");
                request.RequestFormat = DataFormat.Json;

                List<object> vo = new List<object>();
                // Built the same way as in fun_Add_InvoiceB2C_MP, with one detail per dtItem row
                // and five columns copied unchanged.
                foreach (DataRow dr in dtItem.Rows)
                {
                    vo.Add(new
                    {
                        Description = dr["Description"],
                        UnitPrice = dr["UnitPrice"],
                        Quantity = dr["Quantity"],
                        Amount = dr["Amount"],
                        Unit = dr["Unit"],
                    });
                }

                // A non-blank CarrierID1 or a non-blank NPOBAN selects the first body, which adds
                // TaxCalculation, NPOBAN and the three carrier fields. Otherwise the second body
                // sends PrintMark Y in their place, and every other field is the same in both.
                if (dtSeller.Rows[0]["CarrierID1"].ToString().Trim() != "" || dtSeller.Rows[0]["NPOBAN"].ToString().Trim() != "")
                {
                    //有捐贈碼就用這個物件
                    var body = new
                    {
                        TaxType = taxRate,
                        Seller = new
                        {
                            Identifier = dtSeller.Rows[0]["Identifier"],
                            Name = dtSeller.Rows[0]["Name"],
                            Address = dtSeller.Rows[0]["Address"]
                        },
                        Buyer = new
                        {
                            Identifier = dtBuyer.Rows[0]["Identifier"],
                            Name = dtBuyer.Rows[0]["Name"]
                        },
                        InvoiceDate = refInvDate,
                        TaxRate = 0.05m,
                        InvoiceType = "07",
                        TaxCalculation = "N",
                        //捐赠码
                        NPOBAN = dtSeller.Rows[0]["NPOBAN"],
                        CarrierType = dtSeller.Rows[0]["CarrierType"],
                        CarrierId1 = dtSeller.Rows[0]["CarrierID1"],
                        CarrierId2 = dtSeller.Rows[0]["CarrierID2"],
                        SalesAmount = dtSeller.Rows[0]["SalesAmount"],
                        FreeTaxSalesAmount = dtSeller.Rows[0]["FreeTaxSalesAmount"],
                        ZeroTaxSalesAmount = dtSeller.Rows[0]["ZeroTaxSalesAmount"],
                        TaxAmount = dtSeller.Rows[0]["TaxAmount"],
                        TotalAmount = dtSeller.Rows[0]["TotalAmount"],
                        Remark = dtSeller.Rows[0]["mainremark"],
                        Details = vo,
                        //商品明細

                    };

                    request.AddJsonBody(body);
                }
                else
                {
                    //無捐贈碼就用這個物件
                    var body = new
                    {
                        TaxType = taxRate,
                        Seller = new
                        {
                            Identifier = dtSeller.Rows[0]["Identifier"],
                            Name = dtSeller.Rows[0]["Name"],
                            Address = dtSeller.Rows[0]["Address"]
                        },
                        Buyer = new
                        {
                            Identifier = dtBuyer.Rows[0]["Identifier"],
                            Name = dtBuyer.Rows[0]["Name"]
                        },
                        InvoiceDate = refInvDate,
                        TaxRate = 0.05m,
                        InvoiceType = "07",
                        PrintMark = "Y",
                        SalesAmount = dtSeller.Rows[0]["SalesAmount"],
                        FreeTaxSalesAmount = dtSeller.Rows[0]["FreeTaxSalesAmount"],
                        ZeroTaxSalesAmount = dtSeller.Rows[0]["ZeroTaxSalesAmount"],
                        TaxAmount = dtSeller.Rows[0]["TaxAmount"],
                        TotalAmount = dtSeller.Rows[0]["TotalAmount"],
                        Remark = dtSeller.Rows[0]["mainremark"],
                        Details = vo,
                        //商品明細

                    };

                    request.AddJsonBody(body);
                }

                IRestResponse response = client.Execute(request);
                var content = response.Content;
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!開立發票";
                    return false;
                }
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }
                // On success the reply's InvoiceDate overwrites the date that was sent in
                // refInvDate.
                refInvNu = Result["InvoiceNumber"].ToString().Trim();
                refInvDate = Result["InvoiceDate"].ToString().Trim();
                refInvTime = Result["InvoiceTime"].ToString().Trim();
            }
            catch (ApplicationException ex)
            {
                // Only ApplicationException lands here. The prefix marks the text as an e-invoice
                // message before it reaches the caller.
                errMessage = "電子發票訊息:" + ex.Message;
                return false;
            }
            return true;

        }
        /// <summary>
        /// Creates an allowance of InvRetAmt against invoice InvNu with two calls on the same
        /// client. A GET first fetches the invoice for its date, number, seller and buyer. A POST
        /// to the Allowance path then sends one detail line. On success the allowance number and
        /// date from the reply, and the fixed item name, go to the ref strings. Both replies are
        /// checked for a Message property, not ExceptionMessage.
        /// </summary>
        public bool fun_add_Allowance(string strUrl, string strUser, string strPW, string InvNu, int InvRetAmt, ref string refInvReturnNu
           , ref string refInvReturnDate, ref string refItemName, ref string errMessage)
        {
            try
            {
                // All three outputs are cleared first so a failure never leaves earlier values in
                // them.
                refInvReturnNu = "";
                refInvReturnDate = "";
                refItemName = "";
                var Invdate = "";
                var Invnu = "";
                var itemNumber = "";
                var itemName = "";
                var itemWord = "1";
                var Remark = "";
                var sellerIdentifier = "";
                var BuyerIdentifier = "";
                var SellIdentifier = "";
                var SellName = "";
                var BuyerIdentitier = "";
                var BuyerName = "";

                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                // The lookup must succeed before anything is posted, and the POST path below uses
                // Invnu from this reply, not InvNu as passed.
                var request = new RestRequest("API/B2C/Invoice/{id}", Method.GET);
                request.AddUrlSegment("id", InvNu);
                IRestResponse response = client.Execute(request);
                var content = response.Content;
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!開立發票";
                    return false;
                }
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);

                // A Message property in the lookup reply is taken as an error and ends the method
                // before the allowance is requested.
                if (Result.Property("Message") != null)
                {
                    errMessage = Result["Message"].ToString().Trim();
                    return false;
                }
                // Seller and Buyer are re-parsed from their JSON text into separate objects. If
                // either is absent, the indexer yields null, ToString throws, and the catch
                // reports it.
                var Result_Seller = JsonConvert.DeserializeObject<JObject>(Result["Seller"].ToString().Trim());
                var Result_Buyer = JsonConvert.DeserializeObject<JObject>(Result["Buyer"].ToString().Trim());
                var Result_Item = (JArray)Result["ProductItem"];

                Invdate = Result["InvoiceDate"].ToString().Trim();
                Invnu = Result["InvoiceNumber"].ToString().Trim();

                sellerIdentifier = Result_Seller["Identifier"].ToString().Trim();
                SellIdentifier = Result_Seller["Identifier"].ToString().Trim();
                SellName = Result_Seller["Name"].ToString().Trim();
                BuyerIdentifier = Result_Buyer["Identifier"].ToString().Trim();
                BuyerIdentitier = Result_Buyer["Identifier"].ToString().Trim();
                BuyerName = Result_Buyer["Name"].ToString().Trim();
                // The allowance always has a single line numbered 1, with the fixed name in
                // itemName and a count of 1.
                itemNumber = "1";
                itemName = "折讓商品";
                int itemPrice = InvRetAmt;
                // itemtaxAmt is InvRetAmt divided by 1.05, rounded to a whole number with halves
                // away from zero, and itemamountWithTax is the rest. Example: 105 gives 100 and 5,
                // and 100 gives 95.238, which rounds to 95, and 5. An amount of 0 gives 0 and 0,
                // and a negative amount gives negative values.
                int itemtaxAmt = System.Convert.ToInt32(Math.Round(InvRetAmt / 1.05, MidpointRounding.AwayFromZero));
                int itemamountWithTax = (InvRetAmt - itemtaxAmt);
                List<object> ListItem = new List<object>();
                ListItem.Add(new
                {
                    sellerIdentifier = sellerIdentifier,
                    buyerIdentifier = BuyerIdentifier,
                    originalInvoiceDate = Invdate,
                    originalInvoiceNumber = Invnu,
                    itemNumber = itemNumber,
                    itemName = itemName,
                    itemWord = itemWord,
                    itemRemark = Remark,
                    itemPrice = itemPrice,
                    itemCount = 1,
                    itemtaxAmt = itemtaxAmt,
                    amountWithTax = itemamountWithTax
                });

                // AllowanceDate is today's local date as yyyyMMdd, formatted with the invariant
                // culture so the Gregorian digits do not depend on machine settings. The seller
                // and buyer identifiers appear both at the top level and inside Seller and Buyer,
                // holding the same lookup values.
                var body = new
                {
                    AllowanceDate = DateTime.Now.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture),
                    allowanceType = "2",
                    sellerIdentifier = sellerIdentifier,
                    buyerIdentifier = BuyerIdentifier,
                    Seller = new
                    {
                        Identifier = SellIdentifier,
                        Name = SellName,

                    },
                    Buyer = new
                    {
                        Identifier = BuyerIdentitier,
                        Name = BuyerName,
                    },
                    Details = ListItem
                };
                // request1 reuses client, so it goes to the same base URL with the same
                // credentials. The invoice number is appended to the path by concatenation rather
                // than as a URL segment.
                var request1 = new RestRequest("/API/B2C/Allowance/" + Invnu, Method.POST);
                request1.AddHeader("Content-type", "application/json");
                request1.RequestFormat = DataFormat.Json;
                request1.AddJsonBody(body);
                IRestResponse response1 = client.Execute(request1);
                var content1 = response1.Content;
                if (content1.Trim() == "")
                {
                    // A blank second reply gets a shorter connection-failure message than the
                    // lookup step, so the two failures give different texts.
                    errMessage = "連線失敗!!";
                    return false;
                }
                JObject Result1 = JsonConvert.DeserializeObject<JObject>(content1);

                if (Result1.Property("Message") != null)
                {
                    errMessage = Result1["Message"].ToString().Trim();
                    return false;
                }
               
                // AllowanceNumber and AllowanceDate are read without presence checks. A missing
                // one throws into the catch after the allowance request has already been sent.
                refInvReturnNu = Result1["AllowanceNumber"].ToString().Trim();
                refInvReturnDate = Result1["AllowanceDate"].ToString().Trim();
                refItemName = itemName;
            }
            catch (Exception ex)
            {
                errMessage = "電子發票訊息:" + ex.Message;
                return false;
            }
            return true;

        }
        /// <summary>
        /// Cancels an allowance using only the first row of dtDel. Its id column fills the path,
        /// and the trimmed cancelReason and remark values are added as RestSharp parameters on the
        /// DELETE request. On success the reply's CancelAllowanceNumber goes to refInvNu and
        /// AllowanceDate goes to refInvDay.
        /// </summary>
        public
        bool fun_Del_Allowance(DataTable dtDel, string strUrl, string strUser, string strPW,
                ref string refInvNu, ref string refInvDay,
                ref string errMessage)
        {
           
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);

                var request = new RestRequest("/API/B2C/CancelAllowance/{id}", Method.DELETE);
                // An empty dtDel or a missing column throws here, and the catch reports it with
                // the prefixed message.
                request.AddUrlSegment("id", dtDel.Rows[0]["id"].ToString().Trim());
                request.AddParameter("cancelReason", dtDel.Rows[0]["cancelReason"].ToString().Trim());
                request.AddParameter("remark", dtDel.Rows[0]["remark"].ToString().Trim());

                IRestResponse response = client.Execute(request);
                var content = response.Content;
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!折讓單刪除";
                    return false;
                }
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                // Errors are signalled by ExceptionMessage here, not by the Message property that
                // fun_add_Allowance checks.
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }                
                refInvNu = Result["CancelAllowanceNumber"].ToString().Trim();
                refInvDay = Result["AllowanceDate"].ToString().Trim();
            }
            catch (Exception ex)
            {
                errMessage = "電子發票訊息:" + ex.Message;
                return false;
            }
            return true;

        }
        /// <summary>
        /// Cancels an invoice the same way fun_Del_Allowance cancels an allowance, with one more
        /// parameter, returnTaxDocumentNumber, taken from the first row of dtDel. On success the
        /// reply's CancelInvoiceNumber goes to refInvNu and InvoiceDate goes to refInvDay.
        /// </summary>
        public bool fun_Del_Invoice(DataTable dtDel, string strUrl, string strUser, string strPW,
                ref string refInvNu, ref string refInvDay,
                ref string errMessage)
        {
            
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);

                var request = new RestRequest("/API/B2C/CancelInvoice/{id}", Method.DELETE);
                request.AddUrlSegment("id", dtDel.Rows[0]["id"].ToString().Trim());
                request.AddParameter("cancelReason", dtDel.Rows[0]["cancelReason"].ToString().Trim());
                request.AddParameter("returnTaxDocumentNumber", dtDel.Rows[0]["returnTaxDocumentNumber"].ToString().Trim());
                request.AddParameter("remark", dtDel.Rows[0]["remark"].ToString().Trim());

                IRestResponse response = client.Execute(request);
                var content = response.Content;
                if (content.Trim() == "")
                {
                    errMessage = "連線失敗!!作廢發票";
                    return false;
                }
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }               
                refInvNu = Result["CancelInvoiceNumber"].ToString().Trim();
                refInvDay = Result["InvoiceDate"].ToString().Trim();
               
            }
            catch (Exception ex)
            {
                errMessage = "電子發票訊息:" + ex.Message;
                return false;
            }
            return true;

        }
        /// <summary>
        /// Requests a batch print of the invoices listed in dtprn and writes the returned bytes to
        /// strFilePath. Each row becomes one entry with its InvoiceNumber and footerText, a Detail
        /// flag read from the row, and a bookPrint flag taken from strComPrn. The reply is written
        /// to the file without its status or content being inspected.
        /// </summary>
        public bool fun_prn_Invoice(DataTable dtprn, string strUrl, string strUser, string strPW, string strFilePath, string strComPrn, ref string errMessage)
        {
            try
            {
                List<object> vo = new List<object>();
                foreach (DataRow dr in dtprn.Rows)
                {
                    bool boolDetail = false;
                    bool bookPrint = false;
                    // Detail is true only for the text true in any letter case after trimming.
                    // Anything else, including a blank or DBNull cell or the text 1, gives false.
                    if (dr["Detail"].ToString().Trim().ToLower() == "true")
                    {
                        boolDetail = true;
                    }
                    else
                    {
                        boolDetail = false;
                    }
                    // bookPrint depends only on strComPrn, so every entry in one call gets the
                    // same value: true whenever strComPrn is not blank.
                    if (strComPrn.Trim() != "")
                    {
                        bookPrint = true;
                    }

                    vo.Add(new
                    {
                        InvoiceNumber = dr["InvoiceNumber"],
                        Detail = boolDetail,
                        footerText = dr["footerText"],
                        bookPrint = bookPrint
                    });
                }

                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2C/BatchPrint", Method.POST);
                request.AddHeader("Content-type", "application/json");
                request.RequestFormat = DataFormat.Json;
                // The body is a JSON array of the entries, and an empty dtprn sends an empty
                // array.
                request.AddJsonBody(vo);
                // DownloadData returns the raw response body as bytes.
                byte[] fileBytes = client.DownloadData(request);
                // FileMode.Create truncates an existing file at strFilePath or creates a new one.
                FileStream fld = new FileStream(strFilePath, FileMode.Create);
                fld.Write(fileBytes, 0, fileBytes.Length);
                fld.Close();

            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Posts a CreateTrackBlank request for one invoice type and year-month. There is no
        /// blank-body test here: a blank or non-JSON reply makes the parse or the Property call
        /// throw, and the catch reports that message. Any JSON object without ExceptionMessage
        /// counts as success.
        /// </summary>
        public bool fun_Close_Invoice(string strUrl, string strUser, string strPW, string InvoiceType, string strYearMonth, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                // The query string is written into the resource with placeholders, and
                // AddUrlSegment fills {InvoiceType} and {YearMonth} the same way it fills path
                // segments.
                var request = new RestRequest("/API/B2P/CreateTrackBlank?InvoiceType={InvoiceType}&YearMonth={YearMonth}", Method.POST);
                request.AddHeader("Content-type", "application/json");
                request.AddUrlSegment("InvoiceType", InvoiceType);
                request.AddUrlSegment("YearMonth", strYearMonth);
                IRestResponse response = client.Execute(request);
                var content = response.Content;

                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }                

            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Sends an AssignNo request with the begin and end numbers, track, invoice type and
        /// year-month filled into query placeholders. The strings are passed as given, with no
        /// trimming and no check that the begin number precedes the end number. Reply handling
        /// matches fun_Close_Invoice.
        /// </summary>
        public bool fun_Add_InvoiceNumeric(string strUrl, string strUser, string strPW, string strInvoiceBeginNo, string strInvoiceEndNo, string strInvoiceTrack, string strInvoiceType, string strYearMonth, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2P/AssignNo?InvoiceBeginNo={InvoiceBeginNo}&InvoiceEndNo={InvoiceEndNo}&InvoiceTrack={InvoiceTrack}&InvoiceType={InvoiceType}&YearMonth={YearMonth}", Method.POST);
                request.AddHeader("Content-type", "application/json");
                request.AddUrlSegment("InvoiceBeginNo", strInvoiceBeginNo);
                request.AddUrlSegment("InvoiceEndNo", strInvoiceEndNo);
                request.AddUrlSegment("InvoiceTrack", strInvoiceTrack);
                request.AddUrlSegment("InvoiceType", strInvoiceType);
                request.AddUrlSegment("YearMonth", strYearMonth);
                IRestResponse response = client.Execute(request);
                var content = response.Content;

                JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }               
            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Mirrors fun_Add_InvoiceNumeric against the RemoveAssignNo path, with the same five
        /// placeholders and the same reply handling.
        /// </summary>
        public bool fun_Del_InvoiceNumeric(string strUrl, string strUser, string strPW, string strInvoiceBeginNo, string strInvoiceEndNo, string strInvoiceTrack, string strInvoiceType, string strYearMonth, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2P/RemoveAssignNo?InvoiceBeginNo={InvoiceBeginNo}&InvoiceEndNo={InvoiceEndNo}&InvoiceTrack={InvoiceTrack}&InvoiceType={InvoiceType}&YearMonth={YearMonth}", Method.POST);
                request.AddHeader("Content-type", "application/json");
                request.AddUrlSegment("InvoiceBeginNo", strInvoiceBeginNo);
                request.AddUrlSegment("InvoiceEndNo", strInvoiceEndNo);
                request.AddUrlSegment("InvoiceTrack", strInvoiceTrack);
                request.AddUrlSegment("InvoiceType", strInvoiceType);
                request.AddUrlSegment("YearMonth", strYearMonth);
                IRestResponse response = client.Execute(request);
                var content = response.Content;
                JObject Result = JsonConvert.DeserializeObject<JObject>(content);

                if (Result.Property("ExceptionMessage") != null)
                {
                    errMessage = Result["ExceptionMessage"].ToString().Trim();
                    return false;
                }               
            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Uploads the file at strFilePath as a multipart file part, under the literal part name
        /// given to AddFile. Success is decided by a text search rather than by JSON parsing. The
        /// call fails only when the reply contains the lowercase word error, and then the whole
        /// reply becomes errMessage. A blank reply, or one that writes the word in another casing,
        /// counts as success.
        /// </summary>
        public bool fun_Up_InvoiceLogo(string strUrl, string strUser, string strPW, string strFilePath, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2C/UploadLogo", Method.POST);
                request.AddHeader("Content-type", "application/json");
                // An exception from reading the file is caught below and reported through
                // errMessage.
                request.AddFile("AAAAA", strFilePath);
                IRestResponse response = client.Execute(request);
                var content = response.Content;
                if (content.IndexOf("error") >= 0)
                {
                    errMessage = content;
                    return false;
                }
            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Sends the DeleteLogo request and returns true whenever Execute does not throw. The reply
        /// body is read but not examined, so errors reported by the service never reach errMessage.
        /// </summary>
        public bool fun_Del_InvoiceLogo(string strUrl, string strUser, string strPW, ref string errMessage)
        {
            try
            {
                var client = new RestClient(strUrl);
                client.Authenticator = new HttpBasicAuthenticator(strUser, strPW);
                var request = new RestRequest("/API/B2C/DeleteLogo", Method.DELETE);
                IRestResponse response = client.Execute(request);
                var content = response.Content;
            }
            catch (Exception ex)
            {
                errMessage = ex.Message;
                return false;
            }
            return true;
        }
        /// <summary>
        /// Checks an eight-character business identifier. Each digit is multiplied by its weight in
        /// the sequence 1, 2, 1, 2, 1, 2, 4, 1, the tens and units of each product are added, and
        /// the total must end in 0. When that fails and the seventh digit is 7, the total plus 1 is
        /// tried, and if that fails too, CheckCompanyId gives a last, looser test. A null value or
        /// a non-digit character throws, and the catch returns false.
        /// </summary>
        public bool isRocInvoice(string BANO)
        {
            try
            {
                Int32 iTotal = 0;
                int p1;
                int p2;
                int p3;
                int p4;
                int p5;
                int p6;
                int p7;
                int p8;
                int p9;
                int pA;
                int pB;
                int pC;

                bool Result = false;

                // Only the trimmed length is checked, while the digits are read from the untrimmed
                // string. Leading spaces pass this test but make int.Parse throw, giving false,
                // and trailing spaces are never read.
                if (BANO.Trim().Length != 8)
                {
                    return false;
                }
                //檢查合法性依財部公告規定邏輯如下： 
                //①設統一編號為ANANANAN。
                //②1×A+2×N+1×A+2×N+1×A+2×N+4×A+1×N＝M。 
                p1 = int.Parse(BANO.Substring(0, 1));
                // p2 and p3 are the tens and units of twice the second digit. The fourth and sixth
                // digits are split the same way, and pA and pB split four times the seventh digit.
                // Example: a fourth digit of 9 gives 18, so p5 is 1 and p6 is 8.
                p2 = (int.Parse(BANO.Substring(1, 1)) * 2) / 10;
                p3 = (int.Parse(BANO.Substring(1, 1)) * 2) % 10;

                p4 = int.Parse(BANO.Substring(2, 1));
                p5 = (int.Parse(BANO.Substring(3, 1)) * 2) / 10;
                p6 = (int.Parse(BANO.Substring(3, 1)) * 2) % 10;

                p7 = int.Parse(BANO.Substring(4, 1));
                p8 = (int.Parse(BANO.Substring(5, 1)) * 2) / 10;
                p9 = (int.Parse(BANO.Substring(5, 1)) * 2) % 10;

                pA = (int.Parse(BANO.Substring(6, 1)) * 4) / 10;
                pB = (int.Parse(BANO.Substring(6, 1)) * 4) % 10;

                pC = int.Parse(BANO.Substring(7, 1));

                // Example: 10000009 has products 1 and 9 and zeros elsewhere, so the total is 10,
                // iTotal is 0, and the identifier passes.
                iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB) % 10;
                if (iTotal == 0)
                {
                    Result = true;
                }

                //不成功且第7位數為7) 
                if ((Result == false) && BANO.Substring(6, 1) == "7")
                {
                    iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB + 1) % 10;
                    if (iTotal == 0)
                    {
                        Result = true;
                    }
                    else
                    {
                        Result = false;
                    }

                }
                // CheckCompanyId tests the same digit sums modulo 5 instead of 10, so it accepts
                // more numbers. Example: 10000004 sums to 5 and fails both tests above, but 5 is
                // divisible by 5, so the method returns true.
                if (Result == false)
                {
                    if (CheckCompanyId(BANO) == true)
                    {
                        Result = true;
                    }
                    else
                    {
                        Result = false;
                    }
                }

                return Result;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// 檢查統一編號是否合法
        /// </summary>
        /// <param name="CompanyId">統一編號</param>
        /// <returns>合法：true，不合法：false</returns>
        private bool CheckCompanyId(string CompanyId)
        {
            // Rejects null, empty or wrong-length input before any digit is read. A non-digit
            // later makes Convert.ToInt32 throw, and this method does not catch that;
            // isRocInvoice's catch turns it into false.
            if (String.IsNullOrEmpty(CompanyId) || CompanyId.Trim().Length != 8)
            {
                return false;
            }

            // IsLogn is set when the seventh character is 7. It changes both how that digit is
            // summed and which test is applied below.
            bool IsLogn = CompanyId.Substring(6, 1) == "7";

            // Same weights as in isRocInvoice. chckNum adds the tens and units of each product, so
            // without a seventh digit of 7, sum1 equals the total that isRocInvoice computes
            // before taking it modulo 10.
            int[] calc = { 1, 2, 1, 2, 1, 2, 4, 1 };
            int sum1 = 0;
            int sum2 = 0;
            int sum21 = 0;

            for (int i = 0; i < calc.Length; i++)
            {
                int germNum = Convert.ToInt32(CompanyId.Substring(i, 1));
                int chic = germNum * calc[i];
                int chckNum = (chic / 10) + (chic % 10);               

                // When the seventh digit is 7, that position adds 1 to sum21 and nothing to sum1
                // or sum2, so sum21 is sum1 plus 1. Otherwise all three sums are equal, and sum2
                // always equals sum1.
                if (IsLogn && i == 6)
                {
                    sum21 += 1;
                }
                else
                {
                    sum1 += chckNum;
                    sum2 += chckNum;
                    sum21 += chckNum;
                }
            }

            int mod = 5;

            // Example for the 7 case: 00000075 gives sum2 = 5 and sum21 = 6, and since 5 is
            // divisible by 5 the identifier passes. Without a 7 only sum1 is tested, and 10000009
            // gives 10, which passes.
            if (IsLogn)
            {
                if (sum2 % mod == 0 || sum21 % mod == 0)
                {
                    return true;
                }
            }
            else
            {
                if (sum1 % mod == 0)
                {
                    return true;
                }
            }

            return false;
        }
        /// <summary>
        /// Fetches a JSON rate table from the ExchangeRateUrl setting and updates each row of
        /// refdt. C05 gets the Exrate under USDTWD divided by the Exrate under USD followed by the
        /// row's trimmed A01 text, rounded to four places, and C02 gets that entry's UTC text.
        /// Example: 30 and 150 give 0.2, and an A01 of TWD gives 1. Rows whose key is missing, or
        /// whose rate is not positive, keep their values.
        /// </summary>
        public bool dtExchangeRate(ref DataTable refdt)
        {
            try
            {
                double dlboo = 0;
                double dl = 0;
                string sSource = Properties.Settings.Default.ExchangeRateUrl;
                
                RestClient client = new RestClient(sSource);
                client.Timeout = -1;
                var request = new RestRequest(Method.GET);
                request.AddHeader("Content-Type", "application/json");
                IRestResponse response = client.Execute(request);
                var content = response.Content;
                // A blank reply skips all rows and still returns true, so true means only that no
                // exception occurred.
                if (content.Trim() != "")
                {
                    JObject Result = JsonConvert.DeserializeObject<JObject>(content);
                    foreach (DataRow dr in refdt.Rows)
                    {
                        // This test depends only on the reply, not on the row, and without USDTWD
                        // no row is touched.
                        if (Result.Property("USDTWD") != null)
                        {
                            dlboo = System.Convert.ToDouble(Result["USDTWD"]["Exrate"].ToString().Trim());
                            if (Result.Property("USD" + dr["A01"].ToString().Trim()) != null)
                            {
                                dl = System.Convert.ToDouble(Result["USD" + dr["A01"].ToString().Trim()]["Exrate"].ToString().Trim());
                                if (dl > 0)
                                {
                                    dr["C05"] = System.Math.Round((dlboo / dl), 4);
                                    dr["C02"] = Result["USD" + dr["A01"].ToString().Trim()]["UTC"].ToString().Trim();
                                }
                            }
                        }                      
                    }
                }
                return true;
            }
            catch (Exception Ex)
            {                
                // Rows updated before an exception keep their new values when false is returned.
                return false;
            }
        }
        /// <summary>
        /// Returns a random whole number from 0 up to intMax minus 1, as a string. Each call seeds
        /// a new Random from a new Guid's hash code. Example: intMax 10 gives one of 0 to 9. An
        /// intMax of 0 or 1 always gives 0, and a negative intMax makes Next throw an
        /// ArgumentOutOfRangeException, which is not caught.
        /// </summary>
        public string Randomnumber(int intMax)
        {
            int Max = 0;
            Random random = new Random(Guid.NewGuid().GetHashCode());
            Max = random.Next(0, intMax);
            return Convert.ToString(Max);
        }
        /// <summary>
        /// Converts six tables into a PrintTools.Order and has it written as a PDF to strFilePath.
        /// The text column of dtprnHand and of dtprnDown gives the header and footer lines. dtprn1
        /// to dtprn4 give the four body groups in order, where only dtprn1 rows supply a qty value
        /// and the others pass null. The page size is A4 only when byprnszie is exactly A4, and any
        /// other value, including lowercase a4 or a blank, gives A6.
        /// </summary>
        public bool fun_prn_出貨單(string str標題, string str條碼, DataTable dtprnHand, DataTable dtprn1, DataTable dtprn2, DataTable dtprn3, DataTable dtprn4, DataTable dtprnDown, string strFilePath, string byprnszie, ref string errMessage)
        {
            try
            {
                List<string> vHand = new List<string>();
                foreach (DataRow dr in dtprnHand.Rows)
                {
                    vHand.Add(dr["text"].ToString());
                }
                List<PrintTools.Order.DataValue> vd1 = new List<PrintTools.Order.DataValue>();
                foreach (DataRow dr in dtprn1.Rows)
                {
                    vd1.Add(new PrintTools.Order.DataValue(dr["text"].ToString(), dr["value"].ToString(), dr["qty"].ToString())
                    );
                }
                List<PrintTools.Order.DataValue> vd2 = new List<PrintTools.Order.DataValue>();
                foreach (DataRow dr in dtprn2.Rows)
                {
                    vd2.Add(new PrintTools.Order.DataValue(dr["text"].ToString(), dr["value"].ToString(), null)
                    );
                }
                List<PrintTools.Order.DataValue> vd3 = new List<PrintTools.Order.DataValue>();
                foreach (DataRow dr in dtprn3.Rows)
                {
                    vd3.Add(new PrintTools.Order.DataValue(dr["text"].ToString(), dr["value"].ToString(), null)
                    );
                }
                List<PrintTools.Order.DataValue> vd4 = new List<PrintTools.Order.DataValue>();
                foreach (DataRow dr in dtprn4.Rows)
                {
                    vd4.Add(new PrintTools.Order.DataValue(dr["text"].ToString(), dr["value"].ToString(), null)
                    );
                }
                List<string> vDown = new List<string>();
                foreach (DataRow dr in dtprnDown.Rows)
                {
                    vDown.Add(dr["text"].ToString());
                }
                // The body keeps the list order, so dtprn1 is the first group and dtprn4 the last.
                PrintTools.Order order = new PrintTools.Order
                {
                    header = new PrintTools.Order.Header
                    {
                        title = str標題,
                        barcode = str條碼,
                        items = vHand
                    },
                    body = new List<List<PrintTools.Order.DataValue>>
                                   {
                                       vd1,
                                       vd2,
                                       vd3,
                                       vd4
                                   },
                    footer = vDown
                };
                if (byprnszie == "A4")
                {
                    PrintTools.Order.產生出貨明細單(order, Aspose.Pdf.PageSize.A4, strFilePath);
                }
                else
                {
                    PrintTools.Order.產生出貨明細單(order, Aspose.Pdf.PageSize.A6, strFilePath);
                }
                    
            }
            catch (Exception ex)
            {

                errMessage = ex.Message;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Builds a PrintTools.OrderV2 and renders it on an A6 page to strFilePath. Its header
        /// comes from dt_prnheader, its body is dt_prnitem passed through whole, and its footers
        /// come from the first row of dt_prnPageFooter. The 商品小計 and 訂單總計 columns become two footer
        /// strings at size f12, and the 備註 and QRCODE columns become the page-footer text and
        /// qrcode. lebarcodeprn is passed straight through to the render call.
        /// </summary>
        public bool fun_prn_蝦皮出貨單(string by_s標題, string by_s條碼, DataTable dt_prnheader, DataTable dt_prnitem, DataTable dt_prnPageFooter, string by_headerFtSize, string by_bodyFtSize, string strFilePath, bool lebarcodeprn, ref string errMessage)
        {
            try
            {
                List<string> vHand = new List<string>();
                foreach (DataRow dr in dt_prnheader.Rows)
                {
                    vHand.Add(dr["text"].ToString());
                }
                string dr1, dr2, dr3, dr4;
                // An empty dt_prnPageFooter throws at Rows[0], and the catch reports it through
                // errMessage.
                dr1 = dt_prnPageFooter.Rows[0]["商品小計"].ToString();
                dr2 = dt_prnPageFooter.Rows[0]["訂單總計"].ToString();
                dr3 = dt_prnPageFooter.Rows[0]["備註"].ToString();
                dr4 = dt_prnPageFooter.Rows[0]["QRCODE"].ToString();


                // Both sizes are assigned by the switches below and passed as arguments to the
                // render call.
                PrintTools.OrderV2.FontSize b_headerF, b_bodySize;


                PrintTools.OrderV2 order = new PrintTools.OrderV2
                {
                    header = new PrintTools.OrderV2.Header
                    {
                        title = by_s標題,
                        barcode = by_s條碼,
                        items = vHand

                    },
                    body = dt_prnitem,
                    footer = new List<PrintTools.OrderV2.DataString>
                                   {
                                       new PrintTools.OrderV2.DataString(dr1, true, PrintTools.OrderV2.FontSize.f12),
                                       new PrintTools.OrderV2.DataString(dr2, true, PrintTools.OrderV2.FontSize.f12)
                                   },
                    pageFooter = new PrintTools.OrderV2.PageFooter
                    {
                        text = dr3,
                        qrcode = dr4,
                    }
                };
                // Only the strings 9, 10, 12 and 14 map to sizes. Any other text, including null
                // or a padded value, falls back to f9, and the body-size switch below works the
                // same way.
                switch (by_headerFtSize)
                {
                    case "9":
                        b_headerF = PrintTools.OrderV2.FontSize.f9;
                        break;
                    case "10":
                        b_headerF = PrintTools.OrderV2.FontSize.f10;
                        break;
                    case "12":
                        b_headerF = PrintTools.OrderV2.FontSize.f12;
                        break;
                    case "14":
                        b_headerF = PrintTools.OrderV2.FontSize.f14;
                        break;
                    default:
                        b_headerF = PrintTools.OrderV2.FontSize.f9;
                        break;
                }
                switch (by_bodyFtSize)
                {
                    case "9":
                        b_bodySize = PrintTools.OrderV2.FontSize.f9;
                        break;
                    case "10":
                        b_bodySize = PrintTools.OrderV2.FontSize.f10;
                        break;
                    case "12":
                        b_bodySize = PrintTools.OrderV2.FontSize.f12;
                        break;
                    case "14":
                        b_bodySize = PrintTools.OrderV2.FontSize.f14;
                        break;
                    default:
                        b_bodySize = PrintTools.OrderV2.FontSize.f9;
                        break;

                }

                // The page size is fixed at A6 here, and the font-size arguments other than the
                // two chosen above are fixed values.
                order.產生出貨明細單(Aspose.Pdf.PageSize.A6, strFilePath, PrintTools.OrderV2.FontSize.f12, b_headerF, b_bodySize, PrintTools.OrderV2.FontSize.f9, PrintTools.OrderV2.FontSize.f9, lebarcodeprn);
            }
            catch (Exception ex)
            {

                errMessage = ex.Message;
                return false;
            }
            return true;
        }

        /// <summary>
        /// Converts any value to double, returning 0 for null, DBNull, blank or non-numeric text
        /// instead of throwing. string.Concat turns null into an empty string, which isNumeric
        /// rejects. Example: 1200 gives 1200.0, and abc gives 0.
        /// </summary>
        private double CDBL_X(object INSER)
        {
            try
            {
                INSER = string.Concat(INSER);
                if (isNumeric(INSER))
                {
                    return System.Convert.ToDouble(INSER);
                }
                return 0;
            }
            catch (Exception ex)
            {
                return 0;
            }
        }
        /// <summary>
        /// Parses with NumberStyles.Any and invariant formatting, so text such as 1,234.5, -7 or a
        /// value in parentheses counts as numeric. Only the true or false outcome is used; the
        /// parsed number is discarded.
        /// </summary>
        private bool isNumeric(object expression)
        {
            Boolean isNum;
            double retNum;

            isNum = Double.TryParse(System.Convert.ToString(expression),
            System.Globalization.NumberStyles.Any,
            System.Globalization.NumberFormatInfo.InvariantInfo, out retNum);
            return isNum;
        }
        /// <summary>
        /// Uses the same weighted digit test as isRocInvoice, with two differences. The check for a
        /// seventh digit of 7 runs even after a pass, and its result replaces the first one. There
        /// is also no CheckCompanyId fallback. Example: 00000070 totals 10 and passes the first
        /// test, but its seventh digit is 7, so 11 decides and the result is false, where
        /// isRocInvoice returns true.
        /// </summary>
        public
     bool isRocInvoice_PS(string BANO)
        {
            try
            {
                Int32 iTotal = 0;
                int p1;
                int p2;
                int p3;
                int p4;
                int p5;
                int p6;
                int p7;
                int p8;
                int p9;
                int pA;
                int pB;
                int pC;

                bool Result = false;

                // A null BANO throws at Trim, and the catch returns false.
                if (BANO.Trim().Length != 8)
                {
                    return false;
                }
                //檢查合法性依財部公告規定邏輯如下： 
                //①設統一編號為ANANANAN。
                //②1×A+2×N+1×A+2×N+1×A+2×N+4×A+1×N＝M。 
                p1 = int.Parse(BANO.Substring(0, 1));
                p2 = (int.Parse(BANO.Substring(1, 1)) * 2) / 10;
                p3 = (int.Parse(BANO.Substring(1, 1)) * 2) % 10;

                p4 = int.Parse(BANO.Substring(2, 1));
                p5 = (int.Parse(BANO.Substring(3, 1)) * 2) / 10;
                p6 = (int.Parse(BANO.Substring(3, 1)) * 2) % 10;

                p7 = int.Parse(BANO.Substring(4, 1));
                p8 = (int.Parse(BANO.Substring(5, 1)) * 2) / 10;
                p9 = (int.Parse(BANO.Substring(5, 1)) * 2) % 10;

                pA = (int.Parse(BANO.Substring(6, 1)) * 4) / 10;
                pB = (int.Parse(BANO.Substring(6, 1)) * 4) % 10;

                pC = int.Parse(BANO.Substring(7, 1));

                iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB) % 10;
                if (iTotal == 0)
                {
                    Result = true;
                }

                //第7位數為7
                if (BANO.Substring(6, 1) == "7")
                {
                    iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB + 1) % 10;
                    if (iTotal == 0)
                    {
                        Result = true;
                    }
                    else
                    {
                        Result = false;
                    }

                }

                return Result;
            }
            catch (Exception)
            {
                return false;
            }
        }
        /// <summary>
        /// Runs exactly the same steps as isRocInvoice_PS and returns the same result for every
        /// input.
        /// </summary>
        public
            bool isRocInvoice_PS_2(string BANO)
        {
            try
            {
                Int32 iTotal = 0;
                int p1;
                int p2;
                int p3;
                int p4;
                int p5;
                int p6;
                int p7;
                int p8;
                int p9;
                int pA;
                int pB;
                int pC;

                bool Result = false;

                if (BANO.Trim().Length != 8)
                {
                    return false;
                }
                //檢查合法性依財部公告規定邏輯如下： 
                //①設統一編號為ANANANAN。
                //②1×A+2×N+1×A+2×N+1×A+2×N+4×A+1×N＝M。 
                p1 = int.Parse(BANO.Substring(0, 1));
                p2 = (int.Parse(BANO.Substring(1, 1)) * 2) / 10;
                p3 = (int.Parse(BANO.Substring(1, 1)) * 2) % 10;

                p4 = int.Parse(BANO.Substring(2, 1));
                p5 = (int.Parse(BANO.Substring(3, 1)) * 2) / 10;
                p6 = (int.Parse(BANO.Substring(3, 1)) * 2) % 10;

                p7 = int.Parse(BANO.Substring(4, 1));
                p8 = (int.Parse(BANO.Substring(5, 1)) * 2) / 10;
                p9 = (int.Parse(BANO.Substring(5, 1)) * 2) % 10;

                pA = (int.Parse(BANO.Substring(6, 1)) * 4) / 10;
                pB = (int.Parse(BANO.Substring(6, 1)) * 4) % 10;

                pC = int.Parse(BANO.Substring(7, 1));

                iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB) % 10;
                if (iTotal == 0)
                {
                    Result = true;
                }

                //第7位數為7
                if (BANO.Substring(6, 1) == "7")
                {
                    iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB + 1) % 10;
                    if (iTotal == 0)
                    {
                        Result = true;
                    }
                    else
                    {
                        Result = false;
                    }

                }

                return Result;
            }
            catch (Exception)
            {
                return false;
            }
        }
        /// <summary>
        /// Runs exactly the same steps as isRocInvoice_PS and returns the same result for every
        /// input.
        /// </summary>
        public bool isRocInvoice_PS_3(string BANO)
        {
            try
            {
                Int32 iTotal = 0;
                int p1;
                int p2;
                int p3;
                int p4;
                int p5;
                int p6;
                int p7;
                int p8;
                int p9;
                int pA;
                int pB;
                int pC;

                bool Result = false;

                if (BANO.Trim().Length != 8)
                {
                    return false;
                }
                //檢查合法性依財部公告規定邏輯如下： 
                //①設統一編號為ANANANAN。
                //②1×A+2×N+1×A+2×N+1×A+2×N+4×A+1×N＝M。 
                p1 = int.Parse(BANO.Substring(0, 1));
                p2 = (int.Parse(BANO.Substring(1, 1)) * 2) / 10;
                p3 = (int.Parse(BANO.Substring(1, 1)) * 2) % 10;

                p4 = int.Parse(BANO.Substring(2, 1));
                p5 = (int.Parse(BANO.Substring(3, 1)) * 2) / 10;
                p6 = (int.Parse(BANO.Substring(3, 1)) * 2) % 10;

                p7 = int.Parse(BANO.Substring(4, 1));
                p8 = (int.Parse(BANO.Substring(5, 1)) * 2) / 10;
                p9 = (int.Parse(BANO.Substring(5, 1)) * 2) % 10;

                pA = (int.Parse(BANO.Substring(6, 1)) * 4) / 10;
                pB = (int.Parse(BANO.Substring(6, 1)) * 4) % 10;

                pC = int.Parse(BANO.Substring(7, 1));

                iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB) % 10;
                if (iTotal == 0)
                {
                    Result = true;
                }

                //第7位數為7
                if (BANO.Substring(6, 1) == "7")
                {
                    iTotal = (p1 + p4 + p7 + pC + p2 + p3 + p5 + p6 + p8 + p9 + pA + pB + 1) % 10;
                    if (iTotal == 0)
                    {
                        Result = true;
                    }
                    else
                    {
                        Result = false;
                    }

                }

                return Result;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
