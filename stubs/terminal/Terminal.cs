// Stand-in for the terminal device (not part of the product). It speaks the framing that 011 CSerial
// uses, over a loopback TCP socket (for CSerial.OpenSocket) and over a pseudo-terminal (for callers
// that open a serial port), and answers only the messages its callers send:
//   0C D1 logquery     attr start types [polls statuses errors] -> 0C 11 00 count(4): matching entries
//   0C 93 lognextblock                                          -> 0C 13 00 n, n entries (n = 0: end)
//   06 42 .. 0B 01 10 A5 5A  erase the data log                 -> no reply, the log is emptied
//   03 8R 00           status register R query (011 CStatus)    -> 13 R 00 bytes (see --status)
// A reply is a framed user data message (prefix 3); its byte 1 is the request's byte 1 without the top
// two (set/get) bits. Entries are sent in the v2 layout CDataLogEntry reads: sequence(4) time(4)
// length(1) type(1) data attributes(1), numbers big-endian, time in seconds from 1980-01-01.
// Further requests are answered by adding a handler to Handlers (key: byte 0 << 8 | byte 1).
//
//   mono terminal.exe [--listen 127.0.0.1:4100] [--pty /tmp/ellanex-terminal] [--entries FILE]
//                     [--status RR=HEX ...]
//
// --listen is the address it listens on (port 0 picks a free one); it prints "listening HOST:PORT".
// --pty links the pseudo-terminal's slave to that path and prints "pty PATH".
// --entries FILE: one entry a line, "sequence time type attributes data", e.g.
//   12 2024-05-01T10:00:00 9 FF 0142AB   (type: CDataLogEntry.EEntryType number, attributes and
//   data in hex, "-" for no data; attributes bit 0 set: not uploaded yet; # starts a comment).
// --status RR=HEX sets status register RR (hex) to the bytes after 13 RR 00, in hex, laid out as
//   011 CStatus.GetStatusDescriptions reads them, e.g. --status 0A=003264 (battery: flags, 12900 mV)
//   or --status 0B=00FB (temperature: flags, -5 degrees C). Defaults: hardware boot 0011 version 21
//   revision 2, software API 1 version 04.12 signature 012C, synthesizer locked, battery 12.6 V, 25
//   degrees C, power to main, transceiver and GPS, receiver demodulating the bulletin, transmitter
//   monitoring the bulletin with empty buffers, SNR good 20.0 dB, AORE with 3 satellites visible,
//   operational mode 1, the stand-in's clock (seconds from 1980-01-01), GTM open, GPRS good and
//   IsatM2M 2.5, 5 and 10 s slots usable.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Threading;

public class Entry
{
    public uint Sequence, Time;
    public byte Type, Attributes;
    public byte[] Data;

    public byte[] ToBytes()
    {
        var b = new List<byte>();
        b.AddRange(Terminal.BigEndian(Sequence));
        b.AddRange(Terminal.BigEndian(Time));
        b.Add((byte)Data.Length);
        b.Add(Type);
        b.AddRange(Data);
        b.Add(Attributes);
        return b.ToArray();
    }
}

public partial class Terminal
{
    const byte SOH = 1, EOT = 4, DLE = 0x10, XON = 0x11, XOF = 0x13;
    public static readonly DateTime Epoch = new DateTime(1980, 1, 1);

    public static List<Entry> Log = new List<Entry>();
    static List<Entry> Query = new List<Entry>();
    static readonly object Lock = new object();

    // A handler gets the message's data (byte 0 type, 1 command, 2 cyclic count, ...) and returns
    // the replies to send (none: null).
    public static Dictionary<int, Func<byte[], byte[][]>> Handlers = new Dictionary<int, Func<byte[], byte[][]>>
    {
        { 0x0CD1, LogQuery },
        { 0x0C93, LogNextBlock },
        { 0x0642, TerminalMessage },
    };

    public static int Main(string[] args)
    {
        string listen = "127.0.0.1:4100", pty = null;
        for (int i = 0; i + 1 < args.Length; i += 2)
        {
            switch (args[i])
            {
                case "--listen": listen = args[i + 1]; break;
                case "--pty": pty = args[i + 1]; break;
                case "--entries": Log = ReadEntries(args[i + 1]); break;
                case "--status": var kv = args[i + 1].Split('='); Registers[int.Parse(kv[0], NumberStyles.HexNumber)] = Hex(kv[1]); break;
            }
        }
        foreach (var r in Registers.Keys) Handlers[0x0380 | r] = Status;
        if (pty != null) OpenPty(pty);
        var parts = listen.Split(':');
        var listener = new TcpListener(IPAddress.Parse(parts[0]), int.Parse(parts[1]));
        listener.Start();
        Console.WriteLine("listening {0}", listener.LocalEndpoint);
        Console.Out.Flush();
        while (true)
        {
            var client = listener.AcceptSocket();
            new Thread(() => Serve(b => client.Receive(b), (b, n) => client.Send(b, n, SocketFlags.None))) { IsBackground = true }.Start();
        }
    }

    public static List<Entry> ReadEntries(string path)
    {
        var list = new List<Entry>();
        foreach (var raw in File.ReadAllLines(path))
        {
            var line = raw.Split('#')[0].Trim();
            if (line.Length == 0) continue;
            var w = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            var time = DateTime.ParseExact(w[1], "yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture);
            list.Add(new Entry
            {
                Sequence = uint.Parse(w[0]),
                Time = (uint)(time - Epoch).TotalSeconds,
                Type = byte.Parse(w[2]),
                Attributes = byte.Parse(w[3], NumberStyles.HexNumber),
                Data = w[4] == "-" ? new byte[0] : Hex(w[4])
            });
        }
        return list;
    }

    static byte[] Hex(string s)
    {
        return Enumerable.Range(0, s.Length / 2).Select(i => byte.Parse(s.Substring(i * 2, 2), NumberStyles.HexNumber)).ToArray();
    }

    // Reads frames until the link ends; Receive returns the count read into the buffer (0: end).
    static void Serve(Func<byte[], int> receive, Action<byte[], int> send)
    {
        var buffer = new byte[1];
        var frame = new List<byte>();
        bool framed = false;
        try
        {
            while (receive(buffer) > 0)
            {
                byte b = buffer[0];
                if (b == SOH) { frame.Clear(); framed = true; }
                else if (b == EOT && framed)
                {
                    framed = false;
                    var data = Unframe(frame);
                    if (data == null || data.Length < 2) continue;
                    Func<byte[], byte[][]> handler;
                    byte[][] replies = null;
                    lock (Lock)
                    {
                        if (Handlers.TryGetValue(data[0] << 8 | data[1], out handler)) replies = handler(data);
                    }
                    if (replies == null) continue;
                    foreach (var r in replies)
                    {
                        var f = Frame(r);
                        send(f, f.Length);
                    }
                }
                else if (framed) frame.Add(b);
            }
        }
        catch (Exception) { }
    }

    // Returns the data of a user data message (prefix 3) with a good checksum, else null.
    static byte[] Unframe(List<byte> raw)
    {
        var m = new List<byte>();
        for (int i = 0; i < raw.Count; i++)
            m.Add(raw[i] == DLE && i + 1 < raw.Count ? (byte)(raw[++i] & 0x1F) : raw[i]);
        if (m.Count < 5 || (m[0] & 0xF) != 3) return null;
        int sum = 0;
        for (int i = 0; i < m.Count - 2; i++) sum += m[i];
        if ((~sum & 0xFFFF) != (m[m.Count - 2] << 8 | m[m.Count - 1])) return null;
        return m.Skip(3).Take(m.Count - 5).ToArray();
    }

    public static byte[] Frame(byte[] data)
    {
        var m = new List<byte> { 3, (byte)(data.Length >> 8), (byte)data.Length };
        m.AddRange(data);
        int sum = m.Sum(x => (int)x);
        m.Add((byte)(~sum >> 8)); m.Add((byte)~sum);
        var f = new List<byte> { SOH };
        foreach (var b in m)
        {
            if (b == SOH || b == EOT || b == DLE || b == XON || b == XOF) { f.Add(DLE); f.Add((byte)(b | 0x20)); }
            else f.Add(b);
        }
        f.Add(EOT);
        return f.ToArray();
    }

    public static byte[] BigEndian(uint v) { return new[] { (byte)(v >> 24), (byte)(v >> 16), (byte)(v >> 8), (byte)v }; }
    static uint UInt32At(byte[] d, int i) { return (uint)(d[i] << 24 | d[i + 1] << 16 | d[i + 2] << 8 | d[i + 3]); }
    static ulong UInt64At(byte[] d, int i) { return (ulong)UInt32At(d, i) << 32 | UInt32At(d, i + 4); }

    static byte[] Reply(byte[] request, params byte[] payload)
    {
        return new byte[] { request[0], (byte)(request[1] & 0x3F), 0 }.Concat(payload).ToArray();
    }

    // Query attributes: 80 start is a sequence (else a time), 40 newest first, 10 exclude uploaded.
    static byte[][] LogQuery(byte[] m)
    {
        int attr = m[3];
        uint start = UInt32At(m, 4), types = UInt32At(m, 8);
        bool masks = m.Length >= 36;
        ulong polls = masks ? UInt64At(m, 12) : ulong.MaxValue, statuses = masks ? UInt64At(m, 20) : ulong.MaxValue, errors = masks ? UInt64At(m, 28) : ulong.MaxValue;
        bool reverse = (attr & 0x40) != 0;
        Func<Entry, uint> key = e => (attr & 0x80) != 0 ? e.Sequence : e.Time;
        var q = Log.Where(e => reverse ? key(e) <= start : key(e) >= start)
                   .Where(e => e.Type < 32 && (types >> e.Type & 1) != 0)
                   .Where(e => (attr & 0x10) == 0 || (e.Attributes & 1) != 0)
                   .Where(e => Code(e, polls, statuses, errors))
                   .OrderBy(e => e.Sequence).ToList();
        if (reverse) q.Reverse();
        Query = q;
        return new[] { Reply(m, BigEndian((uint)q.Count)) };
    }

    // Poll entries are kept by their poll number, status entries by their status code (data byte
    // 0), error entries by their error code (data byte 1, after the count).
    static bool Code(Entry e, ulong polls, ulong statuses, ulong errors)
    {
        switch (e.Type)
        {
            case 9: case 10: case 11: case 12: case 21:
                return e.Data.Length < 2 || (polls >> (e.Data[1] & 0x3F) & 1) != 0;
            case 13:
                return e.Data.Length < 1 || (statuses >> (e.Data[0] & 0x3F) & 1) != 0;
            case 20:
                return e.Data.Length < 2 || (errors >> (e.Data[1] & 0x3F) & 1) != 0;
        }
        return true;
    }

    static byte[][] LogNextBlock(byte[] m)
    {
        var block = Query.Take(8).ToList();
        Query.RemoveRange(0, block.Count);
        return new[] { Reply(m, new[] { (byte)block.Count }.Concat(block.SelectMany(e => e.ToBytes())).ToArray()) };
    }

    // 06 42: a message to one of the terminal's ports (byte 3); port 0B with A5 5A erases the log.
    static byte[][] TerminalMessage(byte[] m)
    {
        if (m.Length >= 8 && m[3] == 0x0B && m[6] == 0xA5 && m[7] == 0x5A)
        {
            Log.Clear();
            Query.Clear();
            Console.WriteLine("erased");
            Console.Out.Flush();
        }
        return null;
    }

    // Status registers (the ones CStatus.Initialize queries) and their bytes after 13 RR 00; the time
    // (20) is the stand-in's clock unless --status sets it.
    static Dictionary<int, byte[]> Registers = new Dictionary<int, byte[]>
    {
        { 0x02, Hex("0011210002") }, { 0x00, Hex("010412012C") }, { 0x09, Hex("01") }, { 0x0A, Hex("003138") },
        { 0x0B, Hex("0019") }, { 0x0C, Hex("0013") }, { 0x10, Hex("040000") }, { 0x11, Hex("0117") },
        { 0x13, Hex("000000") }, { 0x14, Hex("020140") }, { 0x15, Hex("0107600305") }, { 0x16, Hex("0100000000") },
        { 0x20, null }, { 0x22, Hex("00") }, { 0x35, Hex("000100") }, { 0x3A, Hex("090000000100") },
        { 0x3B, Hex("03030101") }, { 0x3C, Hex("1400") }, { 0x3D, Hex("0000282D838281") },
    };

    static byte[][] Status(byte[] m)
    {
        int r = m[1] & 0x7F;
        var value = Registers[r] ?? BigEndian((uint)(DateTime.UtcNow - Epoch).TotalSeconds);
        return new[] { new byte[] { 0x13, (byte)r, 0 }.Concat(value).ToArray() };
    }

    [DllImport("libc")] static extern int posix_openpt(int flags);
    [DllImport("libc")] static extern int grantpt(int fd);
    [DllImport("libc")] static extern int unlockpt(int fd);
    [DllImport("libc")] static extern IntPtr ptsname(int fd);
    [DllImport("libc")] static extern int read(int fd, byte[] buffer, IntPtr count);
    [DllImport("libc")] static extern int write(int fd, byte[] buffer, IntPtr count);
    [DllImport("libc")] static extern int symlink(string target, string path);

    static FileStream Slave;

    // The slave is set raw and kept open here, so the master reads no end while no caller has it open.
    static void OpenPty(string link)
    {
        int master = posix_openpt(0x102); // O_RDWR | O_NOCTTY
        if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0) throw new IOException("no pseudo-terminal");
        string slave = Marshal.PtrToStringAnsi(ptsname(master));
        System.Diagnostics.Process.Start("stty", "-F " + slave + " raw -echo").WaitForExit();
        Slave = new FileStream(slave, FileMode.Open, FileAccess.ReadWrite);
        File.Delete(link);
        symlink(slave, link);
        Console.WriteLine("pty {0}", link);
        new Thread(() => Serve(b => read(master, b, (IntPtr)1), (b, n) => write(master, b, (IntPtr)n))) { IsBackground = true }.Start();
    }
}
