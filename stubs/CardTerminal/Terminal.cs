// Stand-in for the card terminal that 001_AlvoRa, 003_EPayEDC and 010_ZalveTo drive over a serial
// line: it plays the terminal on a pseudo-terminal, and lets Mono's SerialPort open that port.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;

namespace CardTerminal
{
    public class Terminal : IDisposable
    {
        const byte stx = 0x02, etx = 0x03, ack = 0x06, xoff = 0x13;
        const int O_RDWR = 2, O_NOCTTY = 0x100;
        readonly int length, cardTypeAt, cardTypeWidth, master, slave;
        int count, startType;
        // The amount field of each reply and the amount of each sale not yet settled, by receipt number.
        readonly Dictionary<int, string> amounts = new Dictionary<int, string>();
        readonly Dictionary<int, decimal> sales = new Dictionary<int, decimal>();

        /// <summary>The pseudo-terminal to hand to the driver's EDC as its port name.</summary>
        public string PortName { get; }

        /// <summary>
        /// Opens a pseudo-terminal and answers every request framed on it. length is the reply's
        /// body length (600 for 001 and 003, 400 for 010); the card type field starts at cardTypeAt
        /// (144 for 001, 137 for 003 and 010) and is cardTypeWidth digits long (2 for 001, else 1).
        /// The calling thread, and what it starts, may then open the port with SerialPort.
        /// </summary>
        public Terminal(int length, int cardTypeAt, int cardTypeWidth)
        {
            this.length = length;
            this.cardTypeAt = cardTypeAt;
            this.cardTypeWidth = cardTypeWidth;
            master = posix_openpt(O_RDWR | O_NOCTTY);
            grantpt(master);
            unlockpt(master);
            PortName = Marshal.PtrToStringAnsi(ptsname(master));
            // Held open, so the terminal keeps reading while the driver has closed its port.
            slave = open(PortName, O_RDWR | O_NOCTTY);
            AllowModemLines();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        /// <summary>
        /// Reads each frame (STX, body, ETX, LRC), acknowledges it with two ACKs and answers it.
        /// Bytes outside a frame, such as the driver's own ACK, are skipped, and a frame whose
        /// LRC is wrong gets no answer.
        /// </summary>
        void Serve()
        {
            var one = new byte[1];
            var body = new List<byte>();
            while (Read(one))
            {
                if (one[0] != stx) continue;
                body.Clear();
                while (Read(one) && one[0] != etx) body.Add(one[0]);
                if (!Read(one) || Frame(body.ToArray()).Last() != one[0]) continue;
                Send(new[] { ack, ack });
                // The answer follows after a pause, as a terminal's does while it reads the card:
                // the drivers must read the ACKs and the answer in separate polls, because under
                // Mono a poll that finds nothing waits for the next byte.
                Thread.Sleep(200);
                // The line speed is moved off the 9600 baud that SerialPort sets: a pseudo-terminal
                // keeps 8 bits without parity, and glibc refuses to set 7E1 again unless some other
                // setting changes, so without this the driver could not open the port a second time.
                var termios = new byte[64];
                tcgetattr(slave, termios);
                cfsetspeed(termios, 15); // B38400
                tcsetattr(slave, 0, termios);
                Send(Reply(Encoding.ASCII.GetString(body.ToArray())));
            }
            close(master);
        }

        /// <summary>
        /// The request's own fields come back, padded to the reply's length. Blank ones are filled:
        /// the host the terminal used, receipt and reference number from a request count, a test
        /// VISA card number, response code 0000 (approved) and card type VISA; a settlement's
        /// amount is the total of the sales approved since the last one. The approval code is
        /// always made up.
        /// </summary>
        byte[] Reply(string request)
        {
            var n = ++count;
            request = request.PadRight(length).Substring(0, length);
            var reply = new StringBuilder(request);
            var type = int.Parse(request.Substring(0, 2));
            FillHost(reply, type);
            FillAmount(reply, request, type, n);
            Fill(reply, 4, n.ToString("D6"));
            Fill(reply, 10, "4111111111111111".PadRight(19));
            Fill(reply, 78, "0000");
            Fill(reply, 90, n.ToString("D12"));
            Fill(reply, cardTypeAt, "1".PadLeft(cardTypeWidth, '0'));
            for (var approval = n; ; approval++)
            {
                reply.Remove(57, 9).Insert(57, approval.ToString("D9"));
                var frame = Frame(Encoding.ASCII.GetBytes(reply.ToString()));
                // An LRC equal to XOFF would stop a line that runs XON/XOFF flow control (010's);
                // the next approval code always gives another LRC.
                if (frame.Last() != xoff) return frame;
            }
        }

        /// <summary>
        /// A card goes to the terminal's bank: 03 on 001's terminal (the one whose card type is two
        /// digits wide), 02 on 003's and 010's. On 003's terminal (600 long, one-digit card type) a
        /// stored-value ticket (types 31-34, 41-44, 51-54) goes to its own host, 悠遊卡 11, 一卡通 12
        /// or 愛金卡 13, and the reply names its ticket type (1, 3, 4); a scanned code (22, 23) to 15.
        /// </summary>
        void FillHost(StringBuilder reply, int type)
        {
            var ticket = length == 600 && cardTypeWidth == 1 && type > 30 && type < 55 && type % 10 > 0 && type % 10 < 5 ? type / 10 - 3 : -1;
            if (ticket >= 0) Fill(reply, 273, "134".Substring(ticket, 1));
            Fill(reply, 2, ticket >= 0 ? (11 + ticket).ToString() : type == 22 || type == 23 ? "15" : cardTypeWidth == 2 ? "03" : "02");
        }

        /// <summary>
        /// A void (30) that names no amount carries the amount of the transaction whose receipt
        /// number it names, and takes that transaction out of the sales. Sales are card sales,
        /// instalment sales and redemptions (kinds 1, 3, 5); a two-stage transaction (62) is of the
        /// kind its card read (60) or first stage named in its start type (at 132). A settlement
        /// (31 on 001's terminal, 50 on the others) carries no amount: the terminal answers with
        /// the total of the sales and starts a new batch.
        /// </summary>
        void FillAmount(StringBuilder reply, string request, int type, int receipt)
        {
            var amount = request.Substring(33, 12).Trim();
            if (int.TryParse(request.Substring(132, 2), out var start)) startType = start;
            var kind = type == 62 ? startType : type;
            if (type == 30 && int.TryParse(request.Substring(4, 6), out var voided))
            {
                if (amounts.TryGetValue(voided, out var paid)) Fill(reply, 33, paid);
                sales.Remove(voided);
            }
            else if (amount.Length > 0 && (kind == 1 || kind == 3 || kind == 5)) sales[receipt] = decimal.Parse(amount);
            else if (amount.Length == 0 && (type == 31 || type == 50))
            {
                Fill(reply, 33, ((long)sales.Values.Sum()).ToString("D12"));
                sales.Clear();
            }
            amounts[receipt] = reply.ToString(33, 12);
        }

        static void Fill(StringBuilder reply, int at, string value)
        {
            if (reply.ToString(at, value.Length).Trim().Length == 0)
                reply.Remove(at, value.Length).Insert(at, value);
        }

        static byte[] Frame(byte[] body)
        {
            var data = body.Concat(new[] { etx }).ToArray();
            return new[] { stx }.Concat(data).Concat(new[] { data.Aggregate((byte)0, (x, y) => (byte)(x ^ y)) }).ToArray();
        }

        bool Read(byte[] one) => (long)read(master, one, (IntPtr)1) == 1;

        void Send(byte[] bytes) => write(master, bytes, (IntPtr)bytes.Length);

        /// <summary>
        /// Mono's SerialPort sets the DTR and RTS lines when it opens a port, and a pseudo-terminal
        /// has none ("Inappropriate ioctl for device"). This seccomp filter lets the modem-line
        /// ioctls (TIOCMGET to TIOCMSET) return 0 without running, for this thread and its children.
        /// </summary>
        static void AllowModemLines()
        {
            uint ioctl = RuntimeInformation.ProcessArchitecture == Architecture.Arm64 ? 29u : 16u;
            var filter = new[]
            {
                Op(0x20, 0, 0, 0),          // A = system call number
                Op(0x15, 0, 4, ioctl),      // not ioctl: allow
                Op(0x20, 0, 0, 24),         // A = request
                Op(0x35, 0, 2, 0x5415),     // below TIOCMGET: allow
                Op(0x25, 1, 0, 0x5418),     // above TIOCMSET: allow
                Op(0x06, 0, 0, 0x00050000), // return 0
                Op(0x06, 0, 0, 0x7fff0000), // allow
            };
            var pin = GCHandle.Alloc(filter, GCHandleType.Pinned);
            prctl(38, 1, null, 0, 0); // PR_SET_NO_NEW_PRIVS
            prctl(22, 2, new[] { filter.Length, pin.AddrOfPinnedObject().ToInt64() }, 0, 0); // PR_SET_SECCOMP, filter
            pin.Free();
        }

        static ulong Op(ushort code, byte jt, byte jf, uint k) => code | (ulong)jt << 16 | (ulong)jf << 24 | (ulong)k << 32;

        /// <summary>
        /// Once the driver has closed its port too, the terminal reads an error and closes its end.
        /// </summary>
        public void Dispose() => close(slave);

        /// <summary>
        /// By hand: CardTerminal.exe length cardTypeAt cardTypeWidth program [arguments] prints the
        /// port, then runs the program, which may open it, and ends with it.
        /// </summary>
        static void Main(string[] args)
        {
            using (var terminal = new Terminal(int.Parse(args[0]), int.Parse(args[1]), int.Parse(args[2])))
            {
                Console.WriteLine(terminal.PortName);
                Process.Start(new ProcessStartInfo(args[3], string.Join(" ", args.Skip(4))) { UseShellExecute = false }).WaitForExit();
            }
        }

        [DllImport("libc", SetLastError = true)] static extern int posix_openpt(int flags);
        [DllImport("libc")] static extern int grantpt(int fd);
        [DllImport("libc")] static extern int unlockpt(int fd);
        [DllImport("libc")] static extern IntPtr ptsname(int fd);
        [DllImport("libc")] static extern int open(string path, int flags);
        [DllImport("libc")] static extern int close(int fd);
        [DllImport("libc")] static extern IntPtr read(int fd, byte[] buffer, IntPtr count);
        [DllImport("libc")] static extern IntPtr write(int fd, byte[] buffer, IntPtr count);
        [DllImport("libc")] static extern int tcgetattr(int fd, byte[] termios);
        [DllImport("libc")] static extern int cfsetspeed(byte[] termios, uint speed);
        [DllImport("libc")] static extern int tcsetattr(int fd, int when, byte[] termios);
        [DllImport("libc")] static extern int prctl(int option, long arg2, long[] arg3, long arg4, long arg5);
    }
}
