/*
 * Runs each EDC transaction type against a local Terminal and checks the decoded reply fields. Run
 * opens the terminal, passes its port to a new EDC and captures the reply from the callback. It
 * then checks the fields that every approved reply shares.
 */
using System;
using CardTerminal;
using Xunit;

namespace ZalveTo.Tests
{
    // Each job goes through ZalveTo's own EDC, as 006 calls it, to the terminal stand-in.
    public class EDCTests
    {
        /// <summary>
        /// The reply is read only after the terminal is disposed, so the callback must have fired
        /// before the job returned; otherwise reply stays null and the checks throw.
        /// </summary>
        static BaseData Run(Action<EDC, EDC.Response> job)
        {
            BaseData reply = null;
            using (var terminal = new Terminal(400, 137, 1))
                job(new EDC(terminal.PortName), data => reply = data);
            Assert.Equal(ResponseCodeEnum.Approved, reply.ECRResponseCode);
            Assert.Equal(CardTypeEnum.VISA, reply.CardType);
            // ApprovalNo is trimmed before the check because the field may carry padding.
            Assert.NotEmpty(reply.ApprovalNo.Trim());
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
        public void InstalmentSale()
        {
            // 600 is sold in 6 instalments, and the reply must echo both the period count and the
            // amount.
            var reply = Run((edc, callback) => edc.分期銷售一段式連線(600, 6, callback));
            Assert.Equal(TransTypeEnum.INST_SALE, reply.TransType);
            Assert.Equal(6, reply.Period);
            Assert.Equal(600, reply.TransAmount);
        }

        [Fact]
        public void Refund()
        {
            var reply = Run((edc, callback) => edc.退貨一段式連線(100, "123456", DateTime.Today, callback));
            Assert.Equal(TransTypeEnum.REFUND, reply.TransType);
            Assert.Equal(100, reply.TransAmount);
        }

        [Fact]
        public void InstalmentRefund()
        {
            var reply = Run((edc, callback) => edc.分期退貨一段式連線(600, "123456", DateTime.Today, callback));
            Assert.Equal(TransTypeEnum.INST_REFUND, reply.TransType);
            Assert.Equal(600, reply.TransAmount);
        }

        [Fact]
        public void RedeemSale()
        {
            var reply = Run((edc, callback) => edc.紅利銷售一段式連線(990, callback));
            Assert.Equal(TransTypeEnum.REDEEM, reply.TransType);
            Assert.Equal(990, reply.TransAmount);
        }

        [Fact]
        public void Void()
        {
            var reply = Run((edc, callback) => edc.取消(HostIDEnum.第一銀行, "123", callback));
            Assert.Equal(TransTypeEnum.VOID, reply.TransType);
            Assert.Equal(HostIDEnum.第一銀行, reply.HostID);
            // InvoiceNo comes back padded, so "123" is matched after trimming.
            Assert.Equal("123", reply.InvoiceNo.Trim());
        }

        [Fact]
        public void Settlement()
        {
            var reply = Run((edc, callback) => edc.結帳(HostIDEnum.第一銀行, callback));
            // A settlement reply carries the Settle type and the host it was sent for.
            Assert.Equal(TransTypeEnum.Settle, reply.TransType);
            Assert.Equal(HostIDEnum.第一銀行, reply.HostID);
        }
    }
}
