// Stand-in for the PLC, which is a device: a Modbus slave listening on 127.0.0.1 that keeps a
// real register memory (bits are the bits of the registers), a data-logger flash and an
// identity, and answers what the program's ComMB sends. Each connection may speak Modbus TCP
// (MBAP header) or RTU frames with CRC; the reply uses the framing of the request.
//
//   PlcStandIn [port] [--id N] [--ident FILE] [--logger FILE] [--counter REG]
//
// port: TCP port, 502 by default. --id: the unit id (1 by default; requests for id 0 are
// answered too, other ids get no answer, as on a bus). --ident: lines "object=text" for the
// device identification objects 0-8 ("250=1234" sets the program password). --logger: raw bytes
// of the data-logger flash, in 528-byte pages. --counter: a register that counts up every 100 ms
// while the PLC runs (register 0xFF00, the program's RUN/STOP, not 0), as a counter or a timer's
// value of the running program would.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace PlcStandIn
{
    public class Plc
    {
        public readonly ushort[] Regs = new ushort[65536];
        public byte[] Logger = new byte[528 * 256];
        public readonly Dictionary<int, string> Ident = new Dictionary<int, string>
        {
            { 0, "PLC stand-in" }, { 1, "CP121" }, { 2, "1.00" }, { 3, "localhost" }, { 4, "PLC" },
            { 5, "1" }, { 6, "2.76" }, { 7, "0" }, { 8, "01/01/2020" }, { 250, "0" },
        };
        public byte Id = 1;
        int loggerPointer;
        readonly ushort[] dbgAddrs = new ushort[8];
        readonly DateTime started = DateTime.Now;
        readonly object gate = new object();

        /// <summary>Reply PDU (function code onwards) for a request PDU, or null for no reply.</summary>
        public byte[] Answer(byte[] pdu)
        {
            lock (gate)
            {
                byte fc = pdu[0];
                switch (fc)
                {
                    case 1: case 2: case 3: case 4: return Read(pdu);
                    case 6:
                        if (pdu.Length < 5) return Error(fc, 3);
                        Regs[Word(pdu, 1)] = Word(pdu, 3);
                        return Sub(pdu, 0, 5);
                    case 16:
                        {
                            if (pdu.Length < 6) return Error(fc, 3);
                            int addr = Word(pdu, 1), n = Word(pdu, 3);
                            if (n < 1 || n > 123 || pdu[5] != n * 2 || pdu.Length < 6 + n * 2) return Error(fc, 3);
                            if (addr + n > 65536) return Error(fc, 2);
                            for (int i = 0; i < n; i++) Regs[addr + i] = Word(pdu, 6 + i * 2);
                            return Sub(pdu, 0, 5);
                        }
                    case 0x16:
                        {
                            if (pdu.Length < 7) return Error(fc, 3);
                            int addr = Word(pdu, 1);
                            Regs[addr] = (ushort)((Regs[addr] & Word(pdu, 3)) | (Word(pdu, 5) & ~Word(pdu, 3)));
                            return Sub(pdu, 0, 7);
                        }
                    case 0x12: return LoggerRead(pdu);
                    case 0x2B:
                        if (pdu.Length >= 4 && pdu[1] == 0x0E) return Identification(pdu[3]);
                        if (pdu.Length >= 2 && (pdu[1] == 0x14 || pdu[1] == 0x15)) return Debug(pdu);
                        return Error(fc, 3);
                    default: return Error(fc, 1);
                }
            }
        }

        byte[] Read(byte[] pdu)
        {
            byte fc = pdu[0];
            if (pdu.Length < 5) return Error(fc, 3);
            int addr = Word(pdu, 1), n = Word(pdu, 3);
            bool bits = fc <= 2;
            if (n < 1 || n > (bits ? 2000 : 125)) return Error(fc, 3);
            if (addr + n > (bits ? 65536 * 16 : 65536)) return Error(fc, 2);
            var r = new List<byte> { fc, 0 };
            if (bits)
            {
                var b = new byte[(n + 7) / 8];
                for (int i = 0; i < n; i++)
                    if ((Regs[(addr + i) / 16] >> ((addr + i) % 16) & 1) != 0) b[i / 8] |= (byte)(1 << (i % 8));
                r.AddRange(b);
            }
            else
                for (int i = 0; i < n; i++) { r.Add((byte)(Regs[addr + i] >> 8)); r.Add((byte)Regs[addr + i]); }
            r[1] = (byte)(r.Count - 2);
            return r.ToArray();
        }

        byte[] Identification(byte obj)
        {
            string text;
            if (!Ident.TryGetValue(obj, out text)) return Error(0x2B, 2);
            var r = new List<byte> { 0x2B, 0x0E, 0x01, obj, 0x00, (byte)(obj + 1), 0x01, obj };
            if (obj == 250)
            {
                ushort v = ushort.Parse(text);
                r.Add(2); r.Add((byte)v); r.Add((byte)(v >> 8));
            }
            else
            {
                byte[] s = Encoding.ASCII.GetBytes(text);
                r.Add((byte)s.Length); r.AddRange(s);
            }
            return r.ToArray();
        }

        // Data logger: [0x12][12][176][0][directive][0][a0][a1][a2]. Directive 1 (first block) or
        // 0xFE (only block) places the read pointer at page*528 + offset of address
        // page*1024 + offset; every block returns the next 176 bytes after an echo of the request.
        byte[] LoggerRead(byte[] pdu)
        {
            if (pdu.Length < 9) return Error(0x12, 3);
            int size = pdu[2], directive = pdu[4];
            int addr = pdu[6] | pdu[7] << 8 | pdu[8] << 16;
            if (directive == 0x01 || directive == 0xFE) loggerPointer = addr / 1024 * 528 + addr % 1024;
            if (loggerPointer + size > Logger.Length) return Error(0x12, 2);
            var r = new List<byte> { 0x12 };
            r.AddRange(Sub(pdu, 1, 8));
            r.AddRange(Sub(Logger, loggerPointer, size));
            loggerPointer += size;
            return r.ToArray();
        }

        // Debug monitor: 0x15 sets the eight watched addresses, 0x14 polls them. The reply holds
        // the scan counter (ms since start) at bytes 2-3, and from byte 8 ten words: the eight
        // values, then the accumulator (low, high), big endian.
        byte[] Debug(byte[] pdu)
        {
            if (pdu[1] == 0x15)
            {
                if (pdu.Length < 28) return Error(0x2B, 3);
                for (int i = 0; i < 8; i++) dbgAddrs[i] = Word(pdu, 12 + i * 2);
            }
            var r = new List<byte> { 0x2B, pdu[1] };
            ushort cnt = (ushort)(DateTime.Now - started).TotalMilliseconds;
            r.Add((byte)(cnt >> 8)); r.Add((byte)cnt);
            r.AddRange(new byte[4]);
            for (int i = 0; i < 8; i++) { ushort v = dbgAddrs[i] == 0xFFFF ? (ushort)0 : Regs[dbgAddrs[i]]; r.Add((byte)(v >> 8)); r.Add((byte)v); }
            r.AddRange(new byte[4]);
            return r.ToArray();
        }

        static byte[] Error(byte fc, byte code) => new byte[] { (byte)(fc | 0x80), code };
        static ushort Word(byte[] b, int i) => (ushort)(b[i] << 8 | b[i + 1]);
        static byte[] Sub(byte[] b, int start, int n) { var r = new byte[n]; Array.Copy(b, start, r, 0, n); return r; }

        // The device's own CRC (standard Modbus, low byte first on the wire), kept apart from the
        // program's clsCRC16 so that a fault there shows up as a bad frame.
        public static ushort Crc(byte[] b, int n)
        {
            ushort crc = 0xFFFF;
            for (int i = 0; i < n; i++)
            {
                crc ^= b[i];
                for (int k = 0; k < 8; k++) crc = (crc & 1) != 0 ? (ushort)(crc >> 1 ^ 0xA001) : (ushort)(crc >> 1);
            }
            return crc;
        }

        /// <summary>Takes one whole frame off the front of buf and answers it; null while incomplete.</summary>
        public byte[] Frame(List<byte> buf, out bool complete)
        {
            complete = false;
            byte[] b = buf.ToArray();
            if (b.Length >= 8 && b[2] == 0 && b[3] == 0 && b[4] == 0 && b[5] + 6 <= 260 && b[5] >= 2)
            {
                int len = b[5] + 6;
                if (b.Length < len) return null;
                complete = true;
                buf.RemoveRange(0, len);
                byte[] reply = Unit(b[6], Sub(b, 7, len - 7));
                if (reply == null) return null;
                var r = new List<byte> { b[0], b[1], 0, 0, 0, (byte)(reply.Length + 1), UnitOf(b[6]) };
                r.AddRange(reply);
                return r.ToArray();
            }
            for (int n = 4; n <= b.Length; n++)
            {
                ushort crc = Crc(b, n - 2);
                if (b[n - 2] != (byte)crc || b[n - 1] != (byte)(crc >> 8)) continue;
                complete = true;
                buf.RemoveRange(0, n);
                byte[] reply = Unit(b[0], Sub(b, 1, n - 3));
                if (reply == null) return null;
                var r = new List<byte> { UnitOf(b[0]) };
                r.AddRange(reply);
                ushort c = Crc(r.ToArray(), r.Count);
                r.Add((byte)c); r.Add((byte)(c >> 8));
                return r.ToArray();
            }
            return null;
        }

        byte UnitOf(byte asked) => asked == 0 ? Id : asked;
        byte[] Unit(byte asked, byte[] pdu) => asked == 0 || asked == Id ? (pdu.Length > 0 ? Answer(pdu) : null) : null;

        void Serve(TcpClient client)
        {
            using (client)
            {
                var s = client.GetStream();
                var buf = new List<byte>();
                var data = new byte[1024];
                int n;
                while ((n = Read(s, data)) > 0)
                {
                    for (int i = 0; i < n; i++) buf.Add(data[i]);
                    bool complete;
                    do
                    {
                        byte[] reply = Frame(buf, out complete);
                        if (reply != null) s.Write(reply, 0, reply.Length);
                    } while (complete && buf.Count > 0);
                    if (buf.Count > 600) buf.Clear();
                }
            }
        }

        static int Read(Stream s, byte[] data) { try { return s.Read(data, 0, data.Length); } catch (IOException) { return 0; } }

        public static void Main(string[] args)
        {
            var plc = new Plc();
            int port = 502;
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] == "--id") plc.Id = byte.Parse(args[++i]);
                else if (args[i] == "--ident")
                    foreach (var line in File.ReadAllLines(args[++i]))
                    {
                        int eq = line.IndexOf('=');
                        if (eq > 0) plc.Ident[int.Parse(line.Substring(0, eq))] = line.Substring(eq + 1);
                    }
                else if (args[i] == "--logger")
                {
                    byte[] f = File.ReadAllBytes(args[++i]);
                    Array.Copy(f, plc.Logger, Math.Min(f.Length, plc.Logger.Length));
                }
                else if (args[i] == "--counter")
                {
                    int reg = int.Parse(args[++i]);
                    new Thread(() =>
                    {
                        while (true) { Thread.Sleep(100); if (plc.Regs[0xFF00] != 0) plc.Regs[reg]++; }
                    }) { IsBackground = true }.Start();
                }
                else port = int.Parse(args[i]);
            }
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("PLC stand-in listening on 127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port);
            while (true)
            {
                var client = listener.AcceptTcpClient();
                new Thread(() => plc.Serve(client)) { IsBackground = true }.Start();
            }
        }
    }
}
