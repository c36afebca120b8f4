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
        int count;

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
        /// receipt and reference number from a request count, a test VISA card number, response
        /// code 0000 (approved) and card type VISA. The approval code is always made up.
        /// </summary>
        byte[] Reply(string request)
        {
            var n = ++count;
            var reply = new StringBuilder(request.PadRight(length).Substring(0, length));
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
