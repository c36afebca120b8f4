/*
 * Runs each card-terminal job against a Terminal that is open only for that one call and keeps the
 * TransactionData the EDC hands to its callback. Every reply must be approved, come from a VISA
 * card and carry an approval number before the test checks the fields its transaction type should
 * echo back.
 */
using System;
using CardTerminal;
using Xunit;

namespace AlvoRa.Tests
{
    // Each job goes through AlvoRa's own EDC, as 006 calls it, to the terminal stand-in.
    public class EDCTests
    {
        /// <summary>
        /// The terminal is disposed as soon as the job returns, so the callback has to fire inside
        /// the job. If it does not, reply stays null and the first assertion throws
        /// NullReferenceException instead of failing cleanly.
        /// </summary>
        static TransactionData Run(Action<EDC, EDC.Response> job)
        {
            TransactionData reply = null;
            using (var terminal = new Terminal(600, 144, 2))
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
            Assert.Equal(TransTypeEnum.SALE, reply.TransType);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void InstalmentSaleInTwoSteps()
        {
            var reply = Run((edc, callback) => edc.分期銷售二段式連線(600, callback, 分期期數: 6));
            // The two-step instalment sale is expected to report TransTypeEnum.Sale, a different
            // member from the SALE that the one-step sale test expects.
            Assert.Equal(TransTypeEnum.Sale, reply.TransType);
            Assert.Equal(6, reply.InstallmentPeriod);
            Assert.Equal(600, reply.TransAmount);
        }

        [Fact]
        public void Refund()
        {
            var reply = Run((edc, callback) => edc.退貨一段式連線(100, "000000000123", callback));
            Assert.Equal(TransTypeEnum.REFUND, reply.TransType);
            Assert.Equal("000000000123", reply.ReferenceNo);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void InstalmentRefundInTwoSteps()
        {
            var reply = Run((edc, callback) => edc.分期退貨二段式連線(600, callback, 分期期數: 6));
            Assert.Equal(6, reply.InstallmentPeriod);
            Assert.Equal(600, reply.TransAmount);
        }

        [Fact]
        public void IPassSale()
        {
            var reply = Run((edc, callback) => edc.一卡通交易(66, callback));
            Assert.Equal(TransTypeEnum.IPASSSale, reply.TransType);
            Assert.Equal(HostIDEnum.一卡通, reply.HostID);
            Assert.Equal(66, reply.TransAmount);
        }

        [Fact]
        public void Void()
        {
            // The receipt number "123" given to the void must come back as ReceiptNo, together
            // with the host it was sent to.
            var reply = Run((edc, callback) => edc.取消連線(HostIDEnum.Cathy國泰世華, "123", 100, callback));
            Assert.Equal(TransTypeEnum.VOID, reply.TransType);
            Assert.Equal(HostIDEnum.Cathy國泰世華, reply.HostID);
            Assert.Equal("123", reply.ReceiptNo);
        }

        [Fact]
        public void Settlement()
        {
            // Settlement takes no amount, so apart from Run's shared checks only the transaction
            // type is asserted.
            Assert.Equal(TransTypeEnum.Settlement, Run((edc, callback) => edc.結帳連線(callback)).TransType);
        }
    }
}
