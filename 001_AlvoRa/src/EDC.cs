/*
 * Drives a card payment terminal over a serial port: each public method fills a TransactionData
 * request, turns it into a string with CreateData and hands it to SendData. SendData frames the
 * string as STX, body, ETX and an XOR check byte, writes it, then blocks in Receive polling the
 * port until a full reply arrives. Receive acknowledges the reply, closes the port and passes the
 * parsed TransactionData to the caller's Response callback on the same thread. The two-step
 * methods chain two such exchanges: a card-number inquiry goes first, and its callback sends the
 * real request. The one serial port is shared by every method, opened on demand and closed after
 * each exchange.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO.Ports;
using System.Threading;

namespace AlvoRa
{
    public class EDC
    {
        /// <summary>
        /// Callback type that receives the parsed reply; Receive invokes it synchronously, before
        /// SendData returns.
        /// </summary>
        public delegate void Response(TransactionData data);

        /// <summary>
        /// The single serial connection used by every exchange; SendData and SendACK open it when
        /// it is closed, and Receive closes it after each reply or failure.
        /// </summary>
        SerialPort _port;
        const byte stx = 0x02;
        const byte etx = 0x03;
        /// <summary>
        /// Acknowledge byte; Receive treats two of them at the start of incoming data as the
        /// terminal confirming receipt, while SendACK answers a reply with only one.
        /// </summary>
        const byte ack = 0x06;
        const string hash = "YOUR_HASH_KEY";

        #region 票證
        /// <summary>
        /// 悠遊卡交易
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 悠遊卡交易(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            // Every ticket wrapper only picks a transaction type and host and defers to 票證交易, so
            // the amount, the time and the callback pass through unchanged.
            票證交易(TransTypeEnum.EasyCardSale, HostIDEnum.悠遊卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 悠遊卡退貨
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 悠遊卡退貨(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.EasyCardRefund, HostIDEnum.悠遊卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 悠遊卡查詢
        /// </summary>
        /// <param name="callback"></param>
        public void 悠遊卡查詢(Response callback, DateTime? 收銀機系統時間 = null)
        {
            // Inquiries pass a null amount, so TransAmount stays unset in the request.
            票證交易(TransTypeEnum.EasyCardInquiry, HostIDEnum.悠遊卡, callback, null, 收銀機系統時間);
        }

        /// <summary>
        /// 悠遊卡加值
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 悠遊卡加值(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.EasyCardCash, HostIDEnum.悠遊卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 一卡通交易
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 一卡通交易(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.IPASSSale, HostIDEnum.一卡通, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 一卡通退貨
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 一卡通退貨(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.IPASSRefund, HostIDEnum.一卡通, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 一卡通查詢
        /// </summary>
        /// <param name="callback"></param>
        public void 一卡通查詢(Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.IPASSInquiry, HostIDEnum.一卡通, callback, null, 收銀機系統時間);
        }

        /// <summary>
        /// 一卡通加值
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 一卡通加值(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.IPASSCash, HostIDEnum.一卡通, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 愛金卡交易
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 愛金卡交易(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.iCashSale, HostIDEnum.愛金卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 愛金卡退貨
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 愛金卡退貨(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.iCashRefund, HostIDEnum.愛金卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// 愛金卡查詢
        /// </summary>
        /// <param name="callback"></param>
        public void 愛金卡查詢(Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.iCashInquiry, HostIDEnum.愛金卡, callback, null, 收銀機系統時間);
        }

        /// <summary>
        /// 愛金卡加值
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 愛金卡加值(decimal 交易金額, Response callback, DateTime? 收銀機系統時間 = null)
        {
            票證交易(TransTypeEnum.iCashCash, HostIDEnum.愛金卡, callback, 交易金額, 收銀機系統時間);
        }

        /// <summary>
        /// Shared builder for the ticket operations; unlike the bank-card methods, it sets no
        /// CUPFlag or StoreID.
        /// </summary>
        private void 票證交易(TransTypeEnum 交易別, HostIDEnum 銀行別, Response callback, decimal? 交易金額 = null, DateTime? 收銀機系統時間 = null)
        {
            TransactionData data = new TransactionData
            {
                TransType = 交易別,
                HostID = 銀行別,
                TransAmount = 交易金額,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = data.CreateData();

            SendData(readString, callback);
        }
        #endregion

        /// <summary>
        /// 紅利銷售二段式連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀行別"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 紅利銷售二段式連線(decimal 交易金額, Response callback, HostIDEnum? 銀行別 = null, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            // Two-step flow: the card-number inquiry is sent first, and this lambda runs only
            // after the terminal's reply has been parsed. The reply passed in as data is not used
            // here; the lambda builds and sends the real request, and only its reply reaches the
            // caller's callback. Both exchanges therefore run nested on the caller's thread.
            StartCardNoInquiry(
                StartTransTypeEnum.紅利銷售,
                交易金額,
                new Response((data) =>
                {
                    TransactionData sendData = new TransactionData
                    {
                        TransType = TransTypeEnum.Sale,
                        HostID = 銀行別,
                        CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                        TransAmount = 交易金額,
                        StoreID = 機號,
                        POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                    };

                    var readString = sendData.CreateData();

                    SendData(readString, callback);
                }), 銀行別, 銀聯交易, 機號, 收銀機系統時間);
        }

        /// <summary>
        /// 分期銷售二段式連線
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        /// <param name="銀行別"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="機號"></param>
        /// <param name="收銀機系統時間"></param>
        /// <param name="分期期數"></param>
        public void 分期銷售二段式連線(decimal 交易金額, Response callback, HostIDEnum? 銀行別 = null, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null, int? 分期期數 = null)
        {
            // Same two-step chain as 紅利銷售二段式連線, except that the second request also carries the
            // installment count, which stays null when none is given.
            StartCardNoInquiry(StartTransTypeEnum.分期銷售, 交易金額, new Response((data) =>
            {
                TransactionData sendData = new TransactionData
                {
                    TransType = TransTypeEnum.Sale,
                    InstallmentPeriod = 分期期數,
                    HostID = 銀行別,
                    CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                    TransAmount = 交易金額,
                    StoreID = 機號,
                    POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                };

                var readString = sendData.CreateData();

                SendData(readString, callback);
            }), 銀行別, 銀聯交易, 機號, 收銀機系統時間);
        }

        /// <summary>
        /// 紅利退貨二段式連線
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="機號"></param>
        /// <param name="收銀機系統時間"></param>
        public void 紅利退貨二段式連線(decimal 交易金額, Response callback, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            // Named arguments skip 銀行別, so the inquiry goes out with a null HostID; the second
            // request sets no HostID either.
            StartCardNoInquiry(StartTransTypeEnum.紅利退貨, 交易金額, new Response((data) =>
            {
                TransactionData sendData = new TransactionData
                {
                    TransType = TransTypeEnum.Sale,
                    CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                    TransAmount = 交易金額,
                    StoreID = 機號,
                    POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                };

                var readString = sendData.CreateData();

                SendData(readString, callback);
            }), 銀聯交易: 銀聯交易, 機號: 機號, 收銀機系統時間: 收銀機系統時間);
        }

        /// <summary>
        /// 分期退貨二段式連線
        /// </summary>
        /// <param name="交易金額"></param>
        /// <param name="callback"></param>
        public void 分期退貨二段式連線(decimal 交易金額, Response callback, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null, int? 分期期數 = null)
        {
            // Like 紅利退貨二段式連線, but the second request also carries the installment count and the
            // inquiry carries the 分期退貨 start type.
            StartCardNoInquiry(StartTransTypeEnum.分期退貨, 交易金額, new Response((data) =>
            {
                TransactionData sendData = new TransactionData
                {
                    TransType = TransTypeEnum.Sale,
                    InstallmentPeriod = 分期期數,
                    CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                    TransAmount = 交易金額,
                    StoreID = 機號,
                    POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                };

                var readString = sendData.CreateData();

                SendData(readString, callback);
            }), 銀聯交易: 銀聯交易, 機號: 機號, 收銀機系統時間: 收銀機系統時間);
        }

        /// <summary>
        /// 銷售一段式連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀行別"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 銷售一段式連線(decimal 交易金額, Response callback, HostIDEnum? 銀行別 = null, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            // One-step sale: a single exchange with no card-number inquiry beforehand, using the
            // SALE transaction type rather than the Sale type the two-step methods send second.
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.SALE,
                HostID = 銀行別,
                CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                TransAmount = 交易金額,
                StoreID = 機號,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }

        /// <summary>
        /// 銷售二段式連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀行別"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 銷售二段式連線(decimal 交易金額, Response callback, HostIDEnum? 銀行別 = null, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            StartCardNoInquiry(StartTransTypeEnum.銷售, 交易金額, new Response((data) =>
            {
                TransactionData sendData = new TransactionData
                {
                    TransType = TransTypeEnum.Sale,
                    HostID = 銀行別,
                    CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                    TransAmount = 交易金額,
                    StoreID = 機號,
                    POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                };

                var readString = sendData.CreateData();

                SendData(readString, callback);
            }), 銀行別, 銀聯交易, 機號, 收銀機系統時間);
        }

        /// <summary>
        /// 退貨一段式連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 退貨一段式連線(decimal 交易金額, string 銀行交易序號, Response callback, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            // One-step refund identifies the original transaction by the bank reference number in
            // ReferenceNo and sends no HostID.
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.REFUND,
                CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                TransAmount = 交易金額,
                ReferenceNo = 銀行交易序號,
                StoreID = 機號,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }

        /// <summary>
        /// 退貨二段式連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 退貨二段式連線(decimal 交易金額, Response callback, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            StartCardNoInquiry(StartTransTypeEnum.退貨, 交易金額, new Response((data) =>
            {
                TransactionData sendData = new TransactionData
                {
                    TransType = TransTypeEnum.Sale,
                    CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                    TransAmount = 交易金額,
                    StoreID = 機號,
                    POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
                };

                var readString = sendData.CreateData();

                SendData(readString, callback);
            }), 銀聯交易: 銀聯交易, 機號: 機號, 收銀機系統時間: 收銀機系統時間);
        }

        /// <summary>
        /// 取消連線
        /// </summary>
        /// <param name="callback"></param>
        /// <param name="銀行別"></param>
        /// <param name="銀聯交易"></param>
        /// <param name="交易金額"></param>
        /// <param name="機號"></param>
        public void 取消連線(HostIDEnum 銀行別, string 調閱碼後三碼, decimal 交易金額, Response callback, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            // Void needs an explicit host and locates the original transaction by the receipt code
            // passed in 調閱碼後三碼.
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.VOID,
                HostID = 銀行別,
                CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                TransAmount = 交易金額,
                ReceiptNo = 調閱碼後三碼,
                StoreID = 機號,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }

        /// <summary>
        /// 結帳
        /// </summary>
        public void 結帳連線(Response callback, DateTime? 收銀機系統時間 = null)
        {
            // Settlement carries only the transaction type and the request time.
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.Settlement,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }

        /// <summary>
        /// 測試讀卡機
        /// </summary>
        public void 測試連線(Response callback)
        {
            // Echo test is the only CreateData request that sets no POSRequestTime.
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.Echo_Test,
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }

        public void Testing(Response callback)
        {
            // Sends the literal text through the same framing without building a TransactionData,
            // so the reply still has to reach 603 characters before the callback runs.
            SendData("test", callback);
        }

        /// <summary>
        /// EDC
        /// </summary>
        /// <param name="portName"></param>
        public EDC(string portName)
        {
            // 9600 baud, even parity, 7 data bits and one stop bit; the port is only configured
            // here and not opened.
            _port = new SerialPort(portName, 9600, System.IO.Ports.Parity.Even, 7, System.IO.Ports.StopBits.One);
            // A write that cannot finish within 500 ms throws, which SendData and SendACK catch to
            // close the port before rethrowing.
            _port.WriteTimeout = 500;
        }

        /// <summary>
        /// 檢查是否收到ACK表示刷卡機收到資料
        /// </summary>
        /// <param name="callback"></param>
        private void ReceiveACK(Response callback)
        {
            try
            {
                // Polls every 20 ms with no limit: it returns only after incoming data starts with
                // two ACK bytes or an exception is thrown. Any other text read here is consumed
                // and dropped.
                while (true)
                {
                    if (_port.BytesToRead > 0)
                    {
                        var chars = _port.ReadExisting();
                        var bytes = Encoding.ASCII.GetBytes(chars);
                        if (bytes[0] == bytes[1] && bytes[0] == ack)
                        {
                            // After the double ACK, Receive waits for the actual reply and runs
                            // the callback before this loop breaks.
                            Receive(callback);
                            break;
                        }
                    }

                    Thread.Sleep(20);
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            finally
            {
                // The port is closed whether the wait succeeded or threw.
                _port.Close();
            }
        }

        /// <summary>
        /// 接收刷卡機回應
        /// </summary>
        private void Receive(Response callback)
        {
            try
            {
                var data = string.Empty;
                // At most 5000 polls with a 20 ms sleep between them, so roughly 100 seconds of
                // waiting, plus read time, before the terminal is treated as not responding.
                for (int i = 1; i <= 5000; i++)
                {
                    // ReadExisting does not block, so each pass appends whatever has arrived and
                    // the reply builds up across passes.
                    data += _port.ReadExisting();
                    if (data.Length >= 2)
                    {
                        // Nothing is checked until two characters are present, because the ACK
                        // test reads the first two bytes.
                        var bytes = Encoding.ASCII.GetBytes(data);
                        //若是ACK把前兩碼丟掉表示刷卡機收到資料並開始處理
                        if (bytes[0] == bytes[1] && bytes[0] == ack)
                        {
                            // Dropping the two ACK characters leaves any reply text that arrived
                            // with them, so the next pass keeps building the same buffer. For
                            // example, two ACKs followed by 10 reply characters leave 10
                            // characters.
                            data = data.Substring(2, data.Length - 2);
                            Console.WriteLine("ReceiveACK");
                        }
                        else if (data.Length >= 603)
                        {
                            // A reply counts as complete at 603 characters: one leading character,
                            // a 600-character body and two trailing characters. The terminal is
                            // acknowledged and the port is closed before the callback runs, so a
                            // callback that sends again reopens the port cleanly.
                            SendACK();
                            _port.Close();
                            Console.WriteLine("ReceiveData:" + data);
                            // Only the 600 characters after the first are parsed; the first
                            // character and anything from index 601 onward are not passed to
                            // TransactionData.
                            TransactionData uidData = new TransactionData(data.Substring(1, 600));
                            Response res = new Response(callback);
                            res(uidData);
                            break;
                        }
                    }

                    // On the last poll without a complete reply, this exception leaves through the
                    // rethrow below, and the finally block closes the port.
                    if (i == 5000)
                    {
                        throw new Exception("刷卡機無回應");
                    }
                    Thread.Sleep(20);
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            finally
            {
                // Runs on success too, so the port is always closed when Receive returns. Nested
                // two-step calls close it again, which is why senders check IsOpen first.
                _port.Close();
            }
        }
        /// <summary>
        /// First step of every two-step flow: it asks the terminal for the card number while the
        /// start type records which operation follows. The callback passed in is run with the
        /// terminal's reply.
        /// </summary>
        public void StartCardNoInquiry(StartTransTypeEnum StartGetPAN, decimal 交易金額, Response callback, HostIDEnum? 銀行別 = null, bool 銀聯交易 = false, string 機號 = null, DateTime? 收銀機系統時間 = null)
        {
            TransactionData sendData = new TransactionData
            {
                TransType = TransTypeEnum.StartCardNoInquiry,
                HostID = 銀行別,
                CUPFlag = (CUPFlagEnum)(銀聯交易 ? 1 : 0),
                TransAmount = 交易金額,
                StoreID = 機號,
                StartTransType = StartGetPAN,
                POSRequestTime = 收銀機系統時間?.ToString("yyyyMMddHHmmss") ?? DateTime.Now.ToString("yyyyMMddHHmmss"),
            };

            var readString = sendData.CreateData();

            SendData(readString, callback);
        }
        /// <summary>
        /// 回應刷卡機資料收到
        /// </summary>
        public void SendACK()
        {
            // Sent as a single bare ACK byte with no STX, ETX or check byte around it.
            List<byte> ackBytes = new List<byte>();
            ackBytes.Add(ack);

            try
            {
                // Receive may already have closed the port, so it is reopened on demand.
                if (!_port.IsOpen)
                {
                    _port.Open();
                }

                _port.Write(ackBytes.ToArray(), 0, ackBytes.ToArray().Length);
                Console.WriteLine("SendACK");
            }
            catch (Exception e)
            {
                // On any open or write failure, the port is closed before the exception is
                // rethrown to the caller.
                _port.Close();
                throw e;
            }
        }
        public void SendData(string data, Response callback)
        {
            // A null string sends nothing, and the callback is never invoked.
            if (data != null)
            {
                List<byte> dataToLrc = new List<byte>();
                // The check byte covers the body bytes plus ETX but not the leading STX.
                dataToLrc = Encoding.ASCII.GetBytes(data).ToList();
                dataToLrc.Add(etx);

                List<byte> bytes = new List<byte>();
                bytes.Add(stx);
                bytes.AddRange(Encoding.ASCII.GetBytes(data));
                bytes.Add(etx);
                // Final frame: STX, ASCII body, ETX, then the check byte. For example, the body
                // "AB" gives 0x02 0x41 0x42 0x03 0x00.
                bytes.Add(LRC(dataToLrc.ToArray()));

                try
                {
                    if (!_port.IsOpen)
                    {
                        _port.Open();
                    }

                    _port.Write(bytes.ToArray(), 0, bytes.ToArray().Length);
                    Console.WriteLine("SendData:" + data);
                    // Blocks until the reply is parsed and the callback has run, including any
                    // nested second exchange, so SendData returns only after the whole chain
                    // finishes or throws.
                    Receive(callback);
                }
                catch (Exception e)
                {
                    // Failures from Receive and from nested callbacks also arrive here, so the
                    // port is closed again before the exception propagates.
                    _port.Close();
                    throw e;
                }
            }
        }
        /// <summary>
        /// 設定LRC
        /// </summary>
        /// <param name="bytes"></param>
        /// <returns></returns>
        public static byte LRC(byte[] bytes)
        {
            // XOR of all bytes, starting from 0, so an empty array gives 0. For example, 0x41,
            // 0x42 and 0x03 give 0x41 ^ 0x42 = 0x03, then 0x03 ^ 0x03 = 0x00.
            return bytes.Aggregate((byte)0, (x, y) => (byte)(x ^ y));
        }
    }
}
