/*
 * Drives a card terminal over a serial port. Each public transaction method fills a request
 * object, and SendData frames its text with STX, ETX and an XOR check byte, writes it, then blocks
 * in Receive. Receive waits until a reply arrives or about a minute of polling passes. It skips a
 * leading pair of ACK bytes, waits for at least 401 characters, answers with an ACK and closes the
 * port. It then parses the reply with the Set method of the blank object the caller supplied and
 * invokes the callback on the same thread. The two-stage methods first send a Get_PAN request, and
 * from inside that reply's callback send a SALE2 request whose reply reaches the caller's
 * callback. One instance shares a single port across all calls, opening it on each send and
 * closing it after each exchange.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO.Ports;
using System.Threading;

namespace ZalveTo
{
    /// <summary>
    /// 刷卡機類別，實作 1st EDC RS232 Protocol Specification
    /// </summary>
    public class EDC
    {
        /// <summary>
        /// 刷卡機的 Serial Port
        /// </summary>
        private SerialPort _port;
        /// <summary>
        /// Framing bytes: STX opens a frame, ETX ends the message bytes, and ACK acknowledges a
        /// frame in either direction.
        /// </summary>
        private const byte stx = 0x02;
        private const byte etx = 0x03;
        private const byte ack = 0x06;

        /// <summary>
        /// 處理刷卡機回應的方法
        /// </summary>
        /// <param name="data">刷卡機回應之電文</param>
        public delegate void Response(BaseData data);

        /// <summary>
        /// 進行一段式銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 銷售一段式連線(decimal 交易金額, Response callback)
        {
            // Only the type and amount are set, so every other field goes out as spaces. A blank
            // GeneralData is passed so the reply is parsed with the same layout.
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.SALE,
                TransAmount = 交易金額
            };

            SendData(data.Data, callback, new GeneralData());
        }

        /// <summary>
        /// 進行二段式銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 銷售二段式連線(decimal 交易金額, Response callback)
        {
            // The first stage sends Get_PAN with the intended transaction type in StartGetPAN. Its
            // reply is never inspected: receiving it is enough to trigger the second stage.
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                StartGetPAN = TransTypeEnum.SALE
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // This nested send runs inside the first exchange's Receive. The caller's callback
                // therefore fires before the outer SendData returns, and the outer Receive closes
                // the port again afterwards.
                GeneralData request = new GeneralData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額
                };


                SendData(request.Data, callback, new GeneralData());
            }, new GeneralData());
        }

        /// <summary>
        /// 退貨一段式連線
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 退貨一段式連線(decimal 交易金額, string 授權碼, DateTime 交易日期, Response callback)
        {
            // No HostID or InvoiceNo is set, so those fields are sent as spaces alongside the
            // approval number and date.
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.REFUND,
                TransAmount = 交易金額,
                ApprovalNo = 授權碼,
                TransDateTime = 交易日期
            };

            SendData(data.Data, callback, new GeneralData());
        }

        /// <summary>
        /// 退貨二段式連線
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 退貨二段式連線(decimal 交易金額, string 授權碼, DateTime 交易日期, Response callback)
        {
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                StartGetPAN = TransTypeEnum.REFUND
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // The second stage of a refund still uses SALE2 as its type. It carries the
                // approval number and date that the Get_PAN stage did not send.
                GeneralData request = new GeneralData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額,
                    ApprovalNo = 授權碼,
                    TransDateTime = 交易日期
                };

                SendData(request.Data, callback, new GeneralData());
            }, new GeneralData());
        }

        /// <summary>
        /// 交易取消
        /// </summary>
        /// <param name="銀行別">銀行別</param>
        /// <param name="調閱碼">調閱碼</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 取消(HostIDEnum 銀行別, string 調閱碼, Response callback)
        {
            // A void identifies the earlier transaction only by bank and invoice number. The
            // amount field goes out blank.
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.VOID,
                HostID = 銀行別,
                InvoiceNo = 調閱碼
            };

            SendData(data.Data, callback, new GeneralData());
        }

        /// <summary>
        /// 結帳
        /// </summary>
        /// <param name="銀行別">銀行別</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 結帳(HostIDEnum 銀行別, Response callback)
        {
            // Settlement is per bank: only the type and host are sent.
            GeneralData data = new GeneralData()
            {
                TransType = TransTypeEnum.Settle,
                HostID = 銀行別,
            };

            SendData(data.Data, callback, new GeneralData());
        }

        /// <summary>
        /// 初始化刷卡機類別
        /// </summary>
        /// <param name="portName">刷卡機的 Serial Port 的名稱，例如 "COM1"</param>
        public EDC(string portName)
        {
            // The line settings are 9600 baud, even parity, 7 data bits and one stop bit. The port
            // is not opened here; SendData opens it on the first send.
            _port = new SerialPort(
                portName,
                9600,
                Parity.Even,
                7,
                StopBits.One
            );

            // This enables both RTS hardware flow control and XOn/XOff software flow control.
            _port.Handshake = Handshake.RequestToSendXOnXOff;
        }


        /// <summary>
        /// 接收刷卡機送來的ACK
        /// </summary>
        private void ReceiveACK(Response callback, BaseData rsp)
        {
            // Polls every 20 ms, with no time limit, until a read begins with two ACK bytes, then
            // hands over to Receive for the data. The finally block closes the port whether
            // Receive succeeded or threw.
            try
            {
                while (true)
                {
                    if (_port.BytesToRead > 0)
                    {
                        string input = _port.ReadExisting();
                        Byte[] input_byte = Encoding.ASCII.GetBytes(input);
                        if (input_byte[0] == input_byte[1] && input_byte[0] == ack)
                        {
                            Receive(callback, rsp);
                            break;
                        }
                    }

                    Thread.Sleep(20);
                }

            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
                _port.Close();
            }
        }

        /// <summary>
        /// 接收刷卡機送來的Data
        /// </summary>
        private void Receive(Response callback, BaseData rsp)
        {
            try
            {
                // Polls up to 3000 times with a 20 ms pause between polls, roughly a minute plus
                // read time. Incoming text accumulates in a0 until a full reply is present.
                string a0 = String.Empty;
                for (int cou = 1; cou <= 3000; cou++)
                {
                    a0 += _port.ReadExisting();
                    if (a0.Length >= 2)
                    {
                        Byte[] a0_byte = Encoding.ASCII.GetBytes(a0);
                        // A leading pair of ACK bytes from the terminal is removed so the
                        // remainder starts with the reply frame. Only the first two characters are
                        // checked on each pass.
                        if (a0_byte[0] == a0_byte[1] && a0_byte[0] == ack)
                        {
                            a0 = a0.Substring(2, a0.Length - 2);
                            Console.WriteLine("ReceiveACK");
                        }
                        else if (a0.Length >= 401)
                        {
                            // Once 401 characters are held, the terminal is acknowledged and the
                            // port is closed before parsing, so the callback runs with the port
                            // shut. Any characters beyond 401, such as ETX and the check byte, are
                            // neither read into the result nor verified.
                            SendACK();
                            _port.Close();
                            Console.WriteLine("ReceiveData:" + a0);

                            // Substring(1, 400) drops the first character, which the frame layout
                            // makes STX. For example, ACK ACK STX plus 400 characters is trimmed
                            // to 401 characters, and the body is characters 1 to 400. rsp is only
                            // a prototype; its Set returns the new object that the callback
                            // receives.
                            BaseData baseData = rsp.Set(a0.Substring(1, 400));
                            Response response = new Response(callback);
                            response(baseData);
                            break;
                        }

                    }

                    // On the last pass without a full reply the method throws. The finally block
                    // still closes the port.
                    if (cou == 3000)
                    {
                        throw new Exception("刷卡機無回應");
                    }

                    Thread.Sleep(20);
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
                _port.Close();
            }
        }



        /// <summary>
        /// 對刷卡機發出送出ACK的指令
        /// </summary>
        public void SendACK()
        {
            // Sends a single ACK byte, opening the port if needed. If the write fails, the port is
            // closed before the exception propagates.
            List<byte> bytes = new List<byte>();

            bytes.Add(ack); //資料
            try
            {
                if (!_port.IsOpen)
                {
                    _port.Open();
                }
                _port.Write(bytes.ToArray(), 0, bytes.ToArray().Length);
                Console.WriteLine("SendACK");
            }
            catch (Exception exc)
            {
                _port.Close();
                throw exc;
            }


        }

        /// <summary>
        /// 對刷卡機發出指定資料
        /// </summary>
        /// <param name="data">資料</param>
        /// <param name="callback">刷卡機的回應</param>
        public void SendData(string data, Response callback, BaseData rsp)
        {

            // A null message sends nothing and never invokes the callback.
            if (data != null)
            {
                List<byte> bytes = new List<byte>();
                // The check byte covers the message bytes plus ETX but not STX. For message bytes
                // 0x31 and 0x32, 0x31 XOR 0x32 XOR 0x03 gives 0x00. Characters outside ASCII are
                // encoded as '?'.
                List<byte> bytesLRC = Encoding.ASCII.GetBytes(data).ToList();
                bytesLRC.Add(etx);
                // The frame order is STX, message bytes, ETX, then the check byte, so a
                // 400-character message is written as 403 bytes.
                bytes.Add(stx); //STX
                bytes.AddRange(Encoding.ASCII.GetBytes(data));    //電文
                bytes.Add(etx);   //ETX
                bytes.Add(LRC(bytesLRC.ToArray()));
                try
                {
                    if (!_port.IsOpen)
                    {
                        _port.Open();
                    }
                    _port.Write(bytes.ToArray(), 0, bytes.ToArray().Length);
                    Console.WriteLine("SendData:" + data);
                    // Receive runs synchronously, so SendData blocks until the callback has
                    // handled the reply or the wait times out.
                    Receive(callback, rsp);
                }
                catch (Exception exc)
                {
                    // Any failure, including the timeout or an exception thrown by the callback,
                    // closes the port and is rethrown to the caller.
                    _port.Close();
                    throw exc;
                }
            }
        }

        /// <summary>
        /// 計算LRC；原理為將資料做XOR運算
        /// </summary>
        /// <param name="bytes">要計算LRC的資料</param>
        /// <returns>計算後LRC</returns>
        public static byte LRC(byte[] bytes)
        {
            // An XOR fold starting from zero, so an empty array yields 0 and the order of the
            // bytes does not change the result.
            return bytes.Aggregate((byte)0, (x, y) => (byte)(x ^ y));
        }



        /// <summary>
        /// 進行一段式紅利銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 紅利銷售一段式連線(decimal 交易金額, Response callback)
        {
            // Redeem messages use RedeemData both to build the request and to parse the reply,
            // following the same pattern as the general sale.
            RedeemData data = new RedeemData()
            {
                TransType = TransTypeEnum.REDEEM,
                TransAmount = 交易金額
            };

            SendData(data.Data, callback, new RedeemData());
        }

        /// <summary>
        /// 進行二段式紅利銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 紅利銷售二段式連線(decimal 交易金額, Response callback)
        {
            RedeemData data = new RedeemData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                StartGetPAN = TransTypeEnum.REDEEM
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // As in the other two-stage methods, the Get_PAN reply is ignored, and the SALE2
                // follow-up carries only the amount.
                RedeemData request = new RedeemData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額
                };


                SendData(request.Data, callback, new RedeemData());
            }, new RedeemData());
        }

        /// <summary>
        /// 紅利退貨一段式連線
        /// </summary>
        /// 
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="銀行交易序號">銀行交易序號</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 紅利退貨一段式連線(decimal 交易金額, string 授權碼, string 銀行交易序號, DateTime 交易日期, Response callback)
        {
            // Unlike the two-stage redeem refund, the one-stage form also sends the bank reference
            // number.
            RedeemData data = new RedeemData()
            {
                TransType = TransTypeEnum.REDEEM_REFUND,
                TransAmount = 交易金額,
                ReferenceNo = 銀行交易序號,
                ApprovalNo = 授權碼,
                TransDateTime = 交易日期
            };

            SendData(data.Data, callback, new RedeemData());
        }

        /// <summary>
        /// 紅利退貨二段式連線
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 紅利退貨二段式連線(decimal 交易金額, string 授權碼, DateTime 交易日期, Response callback)
        {
            RedeemData data = new RedeemData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                StartGetPAN = TransTypeEnum.REDEEM_REFUND
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // The second stage repeats the refund's approval number and date under the SALE2
                // type, parsed with the RedeemData layout.
                RedeemData request = new RedeemData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額,
                    ApprovalNo = 授權碼,
                    TransDateTime = 交易日期
                };

                SendData(request.Data, callback, new RedeemData());
            }, new RedeemData());
        }


        /// <summary>
        /// 進行一段式分期銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="期數">期數</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 分期銷售一段式連線(decimal 交易金額, int 期數, Response callback)
        {
            // The instalment count goes into the two-character Period field of InstallmentData.
            InstallmentData data = new InstallmentData()
            {
                TransType = TransTypeEnum.INST_SALE,
                Period = 期數,
                TransAmount = 交易金額
            };

            SendData(data.Data, callback, new InstallmentData());
        }

        /// <summary>
        /// 進行二段式分期銷售
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="期數">期數</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 分期銷售二段式連線(decimal 交易金額, int 期數, Response callback)
        {
            InstallmentData data = new InstallmentData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                Period = 期數,
                StartGetPAN = TransTypeEnum.INST_SALE
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // The SALE2 follow-up carries only the type and amount. The period was sent with
                // the Get_PAN request.
                InstallmentData request = new InstallmentData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額
                };


                SendData(request.Data, callback, new InstallmentData());
            }, new InstallmentData());
        }


        /// <summary>
        /// 分期退貨一段式連線
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 分期退貨一段式連線(decimal 交易金額, string 授權碼, DateTime 交易日期, Response callback)
        {
            // The instalment refund sends no period, only the amount, approval number and date.
            InstallmentData data = new InstallmentData()
            {
                TransType = TransTypeEnum.INST_REFUND,
                TransAmount = 交易金額,
                ApprovalNo = 授權碼,
                TransDateTime = 交易日期
            };

            SendData(data.Data, callback, new InstallmentData());
        }

        /// <summary>
        /// 分期退貨二段式連線
        /// </summary>
        /// <param name="交易金額">交易金額</param>
        /// <param name="授權碼">授權碼</param>
        /// <param name="交易日期">交易日期</param>
        /// <param name="callback">刷卡機的回應</param>
        public void 分期退貨二段式連線(decimal 交易金額, string 授權碼, DateTime 交易日期, Response callback)
        {
            InstallmentData data = new InstallmentData()
            {
                TransType = TransTypeEnum.Get_PAN,
                TransAmount = 交易金額,
                StartGetPAN = TransTypeEnum.INST_REFUND
            };

            SendData(data.Data, delegate(BaseData rsp)
            {
                // Same SALE2 follow-up as the general two-stage refund, but built and parsed with
                // the instalment layout.
                InstallmentData request = new InstallmentData()
                {
                    TransType = TransTypeEnum.SALE2,
                    TransAmount = 交易金額,
                    ApprovalNo = 授權碼,
                    TransDateTime = 交易日期
                };

                SendData(request.Data, callback, new InstallmentData());
            }, new InstallmentData());
        }





    }


}
