/*
 * Runs one EPayEDC transaction per test, with Run opening a Terminal for a single job and keeping
 * the TransactionData passed to the callback. Every reply must be approved, come from a VISA card
 * and carry an approval number. Each test then checks that its inputs come back in the matching
 * reply fields, such as the amount, reference number, terminal ID, period count or scanned
 * barcode.
 */
using System;
using CardTerminal;
using Xunit;

namespace EPayEDC.Tests
{
    // Each job goes through EPayEDC's own EDC, as 006 calls it, to the terminal stand-in.
    public class EDCTests
    {
        /// <summary>
        /// The terminal is disposed when the job returns, so a callback that never fires leaves
        /// reply null, and the first assertion then throws NullReferenceException.
        /// </summary>
        static TransactionData Run(Action<EDC, EDC.Response> job)
        {
            TransactionData reply = null;
            using (var terminal = new Terminal(600, 137, 1))
                job(new EDC(terminal.PortName), data => reply = data);
            Assert.Equal(ResponseCodeEnum.Approved, reply.ECRResponseCode);
            Assert.Equal(CardTypeEnum.VISA, reply.CardType);
            Assert.NotEmpty(reply.ApprovalNo);
            return reply;
        }

        [Fact]
        public void Sale()
        {
            var reply = Run((edc, callback) => edc.銷售一段式連線(100, callback));
            Assert.Equal(TransTypeEnum.Sale信用卡銷售, reply.TransType);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void Refund()
        {
            // The arguments are the amount, the reference number and the terminal ID; each must be
            // echoed back, the last one as EDCTerminalID.
            var reply = Run((edc, callback) => edc.退貨一段式連線(100, "000000000123", "12345678", callback));
            Assert.Equal(TransTypeEnum.Refund信用卡退貨, reply.TransType);
            Assert.Equal("000000000123", reply.ReferenceNo);
            Assert.Equal("12345678", reply.EDCTerminalID);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void InstalmentSaleInTwoSteps()
        {
            // The 12 instalment periods come back as the string "12" in IssuerID, not in a period
            // field.
            var reply = Run((edc, callback) => edc.分期交易二段式連線(12000, 12, callback));
            Assert.Equal(TransTypeEnum.Sale銷售兩段式交易, reply.TransType);
            Assert.Equal("12", reply.IssuerID);
            Assert.Equal(12000, reply.TransAmount);
        }

        [Fact]
        public void Void()
        {
            // The number "123" passed to the void is expected back as InvoiceNo.
            var reply = Run((edc, callback) => edc.取消交易(HostIDEnum.信用卡, "123", callback));
            Assert.Equal(TransTypeEnum.Void取消, reply.TransType);
            Assert.Equal(HostIDEnum.信用卡, reply.HostID);
            Assert.Equal("123", reply.InvoiceNo);
        }

        [Fact]
        public void Settlement()
        {
            var reply = Run((edc, callback) => edc.結帳交易(HostIDEnum.信用卡, callback));
            Assert.Equal(TransTypeEnum.Settle結帳, reply.TransType);
            Assert.Equal(HostIDEnum.信用卡, reply.HostID);
        }

        [Fact]
        public void BarcodeSale()
        {
            // The scanned code follows the callback in the argument list and must be returned
            // unchanged as ScanData.
            var reply = Run((edc, callback) => edc.掃碼銷售交易(100, callback, "2800000000000001"));
            Assert.Equal(TransTypeEnum.BarCodeSale掃碼銷售, reply.TransType);
            Assert.Equal("2800000000000001", reply.ScanData);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void BarcodeRefund()
        {
            // The arguments are the amount, the scanned code, the reference number and the order
            // number; the last one comes back as ScanDataOrderNo.
            var reply = Run((edc, callback) => edc.掃碼退貨交易(100, "2800000000000001", "000000000123", "A0001", callback));
            Assert.Equal(TransTypeEnum.BarCodeRefund掃碼退貨, reply.TransType);
            Assert.Equal("000000000123", reply.ReferenceNo);
            Assert.Equal("A0001", reply.ScanDataOrderNo);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void TicketSale()
        {
            // The ticket type chooses the reported transaction type, here EasyCard銷售 for ECC悠遊卡,
            // while Run still requires a VISA card type.
            var reply = Run((edc, callback) => edc.電子票證銷售(TicketTypeEnum.ECC悠遊卡, 100, callback));
            Assert.Equal(TransTypeEnum.EasyCard銷售, reply.TransType);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void TicketRefund()
        {
            // An iPass ticket refund must report iPass退貨.
            var reply = Run((edc, callback) => edc.電子票證退貨(TicketTypeEnum.iPass, 100, callback));
            Assert.Equal(TransTypeEnum.iPass退貨, reply.TransType);
            Assert.Equal(100, reply.TransAmount);
        }
    }
}
