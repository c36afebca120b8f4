/*
 * Drives a card terminal over one serial port. Each public operation fills a TransactionData with
 * a transaction type and fields, and turns it into a string with CreateData. It then hands that
 * string to SendData, which frames it, writes it, and blocks in Receive polling for the terminal's
 * 600-character reply before passing it to the caller's Response callback. The port is the only
 * shared state: it is opened on demand and closed once a reply is handled or an error occurs.
 * Two-stage operations chain two such exchanges, issuing the second request from inside the first
 * callback, so the whole sequence runs on the calling thread.
 */
using System;
using System.Collections.Generic;
using System.IO.Ports;
using System.Linq;
using System.Text;
using System.Security.Cryptography;
using System.Threading;

namespace EPayEDC
{
	/// <summary>
	/// 刷卡機機器連線元件
	/// </summary>
	public class EDC
	{
		/// <summary>
		/// Single port used by every exchange; methods open it whenever IsOpen is false, so callers
		/// never open it themselves.
		/// </summary>
		private SerialPort _port;
		string hash = "lkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsflkajsf;lkjfkldckljsldkfjslkfdjalksfljsf";

		/// <summary>
		/// Invoked with the parsed reply from inside Receive, on the caller's thread, before
		/// Receive's finally closes the port.
		/// </summary>
		public delegate void Response(TransactionData data);
		/// <summary>
		/// Frame delimiters: 2 starts a request frame and 3 ends it; 6 is the acknowledgement byte,
		/// which Receive expects to see twice in a row.
		/// </summary>
		const byte stx = 2;
		const byte etx = 3;
		const byte ack = 6;

		/// <summary>
		/// 刷卡機連線元件
		/// </summary>
		/// <param name="portName">COM的號碼,如COM3就輸入"COM3"</param>
		public EDC(string portName)
		{
			// 7 data bits with even parity at 9600 baud; all text goes through Encoding.ASCII,
			// whose characters fit in 7 bits.
			_port = new SerialPort(portName, 9600, Parity.Even, 7, StopBits.One);
			_port.Handshake = Handshake.None;
			// Allows up to 65 seconds for a write; reads have no timeout here because Receive
			// polls instead of blocking.
			_port.WriteTimeout = 65000;
		}

		private void ReceiveACK(Response callback)
		{
			try
			{
				for (; ; )
				{
					if (_port.BytesToRead > 0)
					{
						string ackResult = _port.ReadExisting();
						var ackBytes = Encoding.ASCII.GetBytes(ackResult);
						if (ackBytes.Length >= 2 && ackBytes[0] == ackBytes[1] && ackBytes[0] == ack)
						{
							Receive(callback);
							break;
						}
					}
					Thread.Sleep(20);
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
			finally
			{
				_port.Close();
			}
		}

		/// <summary>
		/// Accumulates text from the port until a complete reply is present, then acknowledges it
		/// and hands the parsed data to the callback. ReadExisting returns only what is already
		/// buffered, so the 20 ms sleep paces the loop.
		/// </summary>
		private void Receive(Response callback)
		{
			try
			{
				var aa = string.Empty;
				// 3000 polls of 20 ms each give the terminal roughly 60 seconds to answer.
				for (int i = 1; i <= 3000; i++)
				{
					aa += _port.ReadExisting();
					if (aa.Length >= 2)
					{
						var ackBytes = Encoding.ASCII.GetBytes(aa);
						// A leading pair of ACK bytes confirms the request frame; stripping it
						// makes the reply body start at index 0 again.
						if ((ackBytes[0] == ackBytes[1]) && (ackBytes[0] == ack))
						{
							aa = aa.Substring(2, aa.Length - 2);
							Console.WriteLine("ReceiveACK");
						}
						else if (aa.Length >= 603)
						{
							// 603 characters is one leading byte, the 600-character body and two
							// trailing bytes, the layout SendData itself builds, so at this length
							// the reply is complete and is acknowledged before parsing.
							SendACK();
							// Closing before the callback matters for two-stage operations: the
							// callback calls SendData again, which reopens the port because IsOpen
							// is now false.
							_port.Close();
							Console.WriteLine("ReceiveData:" + aa);
							// Skips the byte at index 0 and keeps exactly 600 characters, dropping
							// the trailing bytes and anything that arrived after them.
							TransactionData result = new TransactionData(aa.Substring(1, 600));
							new Response(callback)(result);
							break;
						}
					}
					// Checked before sleeping, so the last poll is still read. The exception then
					// passes through the finally, which closes the port.
					if (i == 3000)
					{
						throw new Exception("刷卡機無回應");
					}
					Thread.Sleep(20);
				}
			}
			catch (Exception ex)
			{
				throw ex;
			}
			finally
			{
				// Runs only after the callback returns, including any nested exchange the callback
				// started.
				_port.Close();
			}
		}

		/// <summary>
		/// 傳送ACK
		/// </summary>
		public void SendACK()
		{
			// A bare byte 6 with no STX, ETX or LRC. The port is left open on success; Receive
			// closes it right afterwards.
			List<byte> result = new List<byte>
			{
				ack
			};
			try
			{
				if (!_port.IsOpen)
				{
					_port.Open();
				}
				_port.Write(result.ToArray(), 0, result.ToArray().Length);
				Console.WriteLine("SendACK");
			}
			catch (Exception ex)
			{
				// Closed on any open or write failure, so the next call starts with a fresh Open.
				_port.Close();
				throw ex;
			}
		}

		/// <summary>
		/// 傳送批次資料
		/// </summary>
		/// <param name="data">標準批次資料</param>
		public void SendData(string data, Response callback)
		{
			// Null data sends nothing and returns without ever invoking the callback.
			if (data != null)
			{
				List<byte> result = new List<byte>();
				// The LRC covers the data plus ETX but not STX; for data "AB" it is 0x41 ^ 0x42 ^
				// 0x03 = 0x00.
				var listBit = Encoding.ASCII.GetBytes(data).ToList();
				listBit.Add(etx);
				// The frame is STX, the ASCII data, ETX and the LRC byte, so a 600-character
				// payload becomes 603 bytes.
				result.Add(stx);
				result.AddRange(Encoding.ASCII.GetBytes(data));
				result.Add(etx);
				result.Add(LRC(listBit.ToArray()));
				try
				{
					if (!_port.IsOpen)
					{
						_port.Open();
					}
					_port.Write(result.ToArray(), 0, result.ToArray().Length);
					Console.WriteLine("SendData:" + data);
					// Blocks until the reply has been passed to the callback or about 60 seconds
					// pass; Receive closes the port either way.
					Receive(callback);
				}
				catch (Exception ex)
				{
					// Also reached when Receive or the callback throws; the port is closed and the
					// exception rethrown to the caller.
					_port.Close();
					throw ex;
				}
			}
		}

		/// <summary>
		/// 産生LRC
		/// </summary>
		/// <param name="bytes">要產生LRC的Byte資料</param>
		/// <returns></returns>
		public static byte LRC(byte[] bytes)
		{
			// XOR of every byte starting from 0, so byte order does not matter and an empty array
			// gives 0; { 0x41, 0x42, 0x03 } gives 0x00.
			return bytes.Aggregate<byte, byte>(0, (x, y) => (byte)(x ^ y));
		}

		/// <summary>
		/// 銷售一段式，刷卡機直接分析刷卡資料
		/// </summary>
		/// <param name="交易金額"></param>
		public void 銷售一段式連線(decimal 交易金額, Response callback)
		{
			#region data
			// Only type and amount are set; all other fields keep whatever TransactionData gives
			// them before CreateData builds the string.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Sale信用卡銷售,
				TransAmount = 交易金額
			};


			#endregion data
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 銷售二段式，送銷售至刷卡機，刷卡機讀完刷卡後把卡號送回後，進行第二段送出交易
		/// </summary>
		/// <param name="交易金額"></param>
		public void 銷售二段式連線(decimal 交易金額, Response callback)
		{
			#region data

			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetPAN從刷卡機取得金融卡或信用卡卡號,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.信用卡Sale
			};
			#endregion data
			// The first exchange asks the terminal for the card number, and its reply is ignored.
			// The second request, with the same amount, is sent from inside that callback, so only
			// the second reply reaches the caller's callback.
			SendData(sendata.CreateData(), (data) =>
			{
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額
				};

				SendData(secondData.CreateData(), callback);
			});
		}

		/// <summary>
		/// 退貨一段式，刷卡機直接分析刷卡資料
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="銀行交易序號"></param>
		/// <param name="端末機代號"></param>
		public void 退貨一段式連線(decimal 交易金額, string 銀行交易序號, string 端末機代號, Response callback)
		{
			#region data
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Refund信用卡退貨,
				TransAmount = 交易金額,
				EDCTerminalID = 端末機代號,
				ReferenceNo = 銀行交易序號
			};


			#endregion data
			SendData(sendata.CreateData(), callback);

		}

		/// <summary>
		/// 退貨二段式，送退貨至刷卡機，刷卡機讀完刷卡後把卡號送回後，進行第二段送出交易
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="銀行交易序號"></param>
		/// <param name="端末機代號"></param>
		public void 退貨二段式連線(decimal 交易金額, string 銀行交易序號, string 端末機代號, Response callback)
		{
			#region data

			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetPAN從刷卡機取得金融卡或信用卡卡號,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.信用卡Refund
			};
			#endregion data
			SendData(sendata.CreateData(), (data) =>
			{
				// Terminal ID and reference number go only in the second request; the first
				// carries just the type, amount and StartGetPAN.
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額,
					EDCTerminalID = 端末機代號,
					ReferenceNo = 銀行交易序號
				};

				SendData(secondData.CreateData(), callback);
			});

		}

		/// <summary>
		/// 分期交易一段式，送分期銷售至刷卡機，刷卡機分析完刷卡資料後，送出交易
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="分期期數"></param>
		public void 分期交易一段式連線(decimal 交易金額, int 分期期數, Response callback)
		{
			#region data
			// The installment count travels in IssuerID as its decimal string, so 6 becomes "6".
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.InstSale分期,
				TransAmount = 交易金額,
				IssuerID = 分期期數.ToString()
			};
			#endregion data
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 分期交易二段式，送分期銷售至刷卡機，刷卡機讀完刷卡卡號，送回後進行第二次交易
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="分期期數"></param>
		public void 分期交易二段式連線(decimal 交易金額, int 分期期數, Response callback)
		{
			#region data

			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetPAN從刷卡機取得金融卡或信用卡卡號,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.分期Sale,
			};
			#endregion data
			SendData(sendata.CreateData(), (data) =>
			{
				// Here the installment count is sent only in the second request, after the card
				// number has been read.
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額,
					IssuerID = 分期期數.ToString()
				};
				SendData(secondData.CreateData(), callback);
			});
		}


		/// <summary>
		/// 分期退貨一段式交易，刷卡機直接分析刷卡卡號
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="銀行交易序號"></param>
		public void 分期退貨一段式交易(decimal 交易金額, string 銀行交易序號, Response callback)
		{
			#region data
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.InstRefund分期退貨,
				TransAmount = 交易金額,
				ReferenceNo = 銀行交易序號
			};
			#endregion data
			SendData(sendata.CreateData(), callback);
		}
		/// <summary>
		/// 分期退貨二段式交易，送分期退貨至刷卡機，刷卡機讀完卡號後，送回進行第二次交易
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="銀行交易序號"></param>
		public void 分期退貨二段式交易(decimal 交易金額, string 銀行交易序號, Response callback)
		{
			#region data
			// The first request uses the installment-refund type together with StartGetPAN and
			// carries the reference number; the second sends only type and amount.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.InstRefund分期退貨,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.分期Refund,
				ReferenceNo = 銀行交易序號
			};
			#endregion data
			SendData(sendata.CreateData(), (data) =>
			{
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額,
				};

				SendData(secondData.CreateData(), callback);
			});
		}

		/// <summary>
		/// 紅利折抵一段式交易
		/// </summary>
		/// <param name="交易金額"></param>
		public void 紅利折抵一段式交易(decimal 交易金額, Response callback)
		{
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Redeem紅利,
				TransAmount = 交易金額,
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 紅利折抵二段式交易
		/// </summary>
		/// <param name="交易金額"></param>
		public void 紅利折抵二段式交易(decimal 交易金額, Response callback)
		{
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetPAN從刷卡機取得金融卡或信用卡卡號,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.紅利Sale
			};


			SendData(sendata.CreateData(), (data) =>
			{
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額
				};

				SendData(secondData.CreateData(), callback);
			});
		}

		/// <summary>
		/// 紅利退貨一段式連線
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="銀行交易序號"></param>
		public void 紅利退貨一段式連線(decimal 交易金額, string 銀行交易序號, Response callback)
		{
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.RedeemRefund紅利退貨,
				TransAmount = 交易金額,
				ReferenceNo = 銀行交易序號
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 紅利退貨二段式連線
		/// </summary>
		/// <param name="交易金額"></param>
		public void 紅利退貨二段式連線(decimal 交易金額, Response callback)
		{
			#region data

			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetPAN從刷卡機取得金融卡或信用卡卡號,
				TransAmount = 交易金額,
				StartGetPAN = StartTransTypeEnum.紅利Refund,
			};

			#endregion data

			SendData(sendata.CreateData(), (data) =>
			{
				// This variant takes no reference number, so neither request carries one.
				var secondData = new TransactionData
				{
					TransType = TransTypeEnum.Sale銷售兩段式交易,
					TransAmount = 交易金額
				};

				SendData(secondData.CreateData(), callback);
			});
		}



		/// <summary>
		/// 電子票證銷售交易
		/// </summary>
		/// <param name="電子票證"></param>
		/// <param name="交易金額"></param>
		public void 電子票證銷售(TicketTypeEnum 電子票證, decimal 交易金額, Response callback)
		{
			// Starts at the enum's zero value; a ticket type not matched below is sent with that
			// value.
			TransTypeEnum 交易型態 = new TransTypeEnum();
			switch (電子票證)
			{
				case TicketTypeEnum.ECC悠遊卡:
					交易型態 = TransTypeEnum.EasyCard銷售;
					break;
				case TicketTypeEnum.iCash:
					交易型態 = TransTypeEnum.iCash銷售;
					break;
				case TicketTypeEnum.iPass:
					交易型態 = TransTypeEnum.iPass銷售;
					break;
				default:
					break;
			}

			var sendata = new TransactionData
			{
				TransType = 交易型態,
				TransAmount = 交易金額
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 電子票證退貨交易
		/// </summary>
		/// <param name="電子票證"></param>
		/// <param name="交易金額"></param>
		public void 電子票證退貨(TicketTypeEnum 電子票證, decimal 交易金額, Response callback)
		{
			// Same mapping and zero-value fallback as 電子票證銷售, here choosing the refund types.
			TransTypeEnum 交易型態 = new TransTypeEnum();
			switch (電子票證)
			{
				case TicketTypeEnum.ECC悠遊卡:
					交易型態 = TransTypeEnum.EasyCard退貨;
					break;
				case TicketTypeEnum.iCash:
					交易型態 = TransTypeEnum.iCash退貨;
					break;
				case TicketTypeEnum.iPass:
					交易型態 = TransTypeEnum.iPass退貨;
					break;
				default:
					break;
			}
			var sendata = new TransactionData
			{
				TransType = 交易型態,
				TransAmount = 交易金額
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 電子票證加值交易
		/// </summary>
		/// <param name="電子票證"></param>
		/// <param name="交易金額"></param>
		public void 電子票證加值(TicketTypeEnum 電子票證, decimal 交易金額, Response callback)
		{
			// Same mapping and zero-value fallback, choosing the cash top-up types.
			TransTypeEnum 交易型態 = new TransTypeEnum();
			switch (電子票證)
			{
				case TicketTypeEnum.ECC悠遊卡:
					交易型態 = TransTypeEnum.EasyCard現金加值;
					break;
				case TicketTypeEnum.iCash:
					交易型態 = TransTypeEnum.iCash現金加值;
					break;
				case TicketTypeEnum.iPass:
					交易型態 = TransTypeEnum.iPass現金加值;
					break;
				default:
					break;
			}

			var sendata = new TransactionData
			{
				TransType = 交易型態,
				TransAmount = 交易金額
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 電子票證查詢
		/// </summary>
		/// <param name="電子票證"></param>
		/// <param name="交易金額"></param>
		public void 電子票證查詢(TicketTypeEnum 電子票證, decimal 交易金額, Response callback)
		{
			TransTypeEnum 交易型態 = new TransTypeEnum();
			switch (電子票證)
			{
				case TicketTypeEnum.ECC悠遊卡:
					交易型態 = TransTypeEnum.EasyCard查詢;
					break;
				case TicketTypeEnum.iCash:
					交易型態 = TransTypeEnum.iCash查詢;
					break;
				case TicketTypeEnum.iPass:
					交易型態 = TransTypeEnum.iPass查詢;
					break;
				default:
					break;
			}

			// The amount is sent with the query as well.
			var sendata = new TransactionData
			{
				TransType = 交易型態,
				TransAmount = 交易金額
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 掃碼銷售交易
		/// </summary>
		/// <param name="掃碼資料">如果傳送金額不是空值，那就是送到刷卡機掃碼</param>
		public void 掃碼銷售交易(decimal 交易金額, Response callback, string 掃碼資料 = null)
		{
			// 掃碼資料 defaults to null and is passed to ScanData unchanged.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.BarCodeSale掃碼銷售,
				TransAmount = 交易金額,
				ScanData = 掃碼資料
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 掃碼退貨交易
		/// </summary>
		/// <param name="交易金額"></param>
		/// <param name="掃碼資料"></param>
		/// <param name="銀行調閱序號">正確的銀行調閱序號，儲存掃碼銷售交易(BarCodeSale掃碼銷售)回傳訊息的InvoiceNo</param>
		/// <param name="掃碼支付業者訂單編號">掃碼支付業者訂單編號，儲存掃碼銷售交易(BarCodeSale掃碼銷售)回傳訊息的ScanDataOrderNo</param> 
		public void 掃碼退貨交易(decimal 交易金額, string 掃碼資料, string 銀行調閱序號, string 掃碼支付業者訂單編號, Response callback)
		{
			// The caller must have stored InvoiceNo and ScanDataOrderNo from the sale's reply,
			// since this request cannot be built without them.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.BarCodeRefund掃碼退貨,
				TransAmount = 交易金額,
				ScanData = 掃碼資料,
				ReferenceNo = 銀行調閱序號,
				ScanDataOrderNo = 掃碼支付業者訂單編號
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 取消交易
		/// </summary>
		/// <param name="銀行別"></param>
		/// <param name="調閱編號"></param>
		public void 取消交易(HostIDEnum 銀行別, string 調閱編號, Response callback)
		{
			// Identifies the transaction by bank host and invoice number only; no amount is sent.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Void取消,
				HostID = 銀行別,
				InvoiceNo = 調閱編號
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 結帳交易
		/// </summary>
		/// <param name="銀行別"></param>
		public void 結帳交易(HostIDEnum 銀行別, Response callback)
		{
			// Needs only the host; like the other single-request calls it waits for one reply.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Settle結帳,
				HostID = 銀行別
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 連線測試
		/// </summary>
		public void 連線測試(Response callback)
		{
			// Only the type is sent, yet the reply must still reach 603 characters before the
			// callback runs.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.EchoTest
			};
			SendData(sendata.CreateData(), callback);
		}


		/// <summary>
		/// 重新開機
		/// </summary>
		public void 重新啟動(Response callback)
		{
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.Reboot
			};
			SendData(sendata.CreateData(), callback);
		}

		/// <summary>
		/// 取得刷卡機最後一筆成功的交易資料
		/// </summary>
		public void 取得刷卡機最後一筆成功的交易資料(Response callback)
		{
			// Same single exchange; the callback receives the terminal's reply parsed as
			// TransactionData.
			var sendata = new TransactionData
			{
				TransType = TransTypeEnum.GetLastSuccessTransData
			};
			SendData(sendata.CreateData(), callback);
		}


	}
}
