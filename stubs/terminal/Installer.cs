// Stand-in for the terminal device, part two (not part of the product): what 001 TerminalInstaller's
// loader (010 CLoadConfigFiles) asks. Requests and replies as that loader lists them:
//   04 40 access level pw -> 04 00 result (0 granted: any password, or the one --password gives)
//   04 86 getprm 00 / EB  -> 04 06 prm value(4): ISN serial number / model code
//   03 88 getstat 08      -> 03 08 code(4): self-test result (--selftest, default 0)
//   06 82 rdport mod port -> 06 02 mod port value(4); 06 42 wrport mod port value sets it
//   0A 47/40/45/41/49     flash disk file erase / open / write / close / get checksum (16-bit sum)
//   05 41 user message    -> 05 01; the air Tx queue count (port 4.0F) is 1 for two seconds after it
//   mono terminal.exe --pty PATH [--isn DCC02F00012A] [--hardware 1A.0] [--password HEX]
//                                [--selftest CODE] [--port M.PP=VALUE ...]
// --port sets a port reading (module and port in hex, value decimal), e.g. --port 9.04=9000 for a
// 9 V battery. Defaults: battery 12600 mV, GPS valid with 7 satellites, TC 3 with quality 8.5 dB,
// GTM session open, line inputs 0 1 0 3300 (mV), outputs 0.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

public partial class Terminal
{
    static string Isn = "DCC02F00012A";
    static uint? Password;
    static uint SelfTest;
    static readonly Dictionary<int, uint> Ports = new Dictionary<int, uint>
    {
        { 0x0000, 0x1A }, { 0x0001, 0 },
        { 0x0904, 12600 }, { 0x0502, 1 }, { 0x0507, 7 },
        { 0x0421, 85 }, { 0x041F, 3 }, { 0x0432, 1 },
        { 0x0600, 0 }, { 0x0601, 1 }, { 0x0602, 0 }, { 0x0603, 3300 },
    };
    static readonly Dictionary<int, List<byte>> Files = new Dictionary<int, List<byte>>();
    static DateTime MessageSent = DateTime.MinValue;

    static Terminal()
    {
        var args = Environment.GetCommandLineArgs();
        for (int i = 1; i + 1 < args.Length; i++)
        {
            string v = args[i + 1];
            switch (args[i])
            {
                case "--isn": Isn = v; break;
                case "--hardware":
                    var hw = v.Split('.');
                    Ports[0x0000] = uint.Parse(hw[0], NumberStyles.HexNumber);
                    Ports[0x0001] = hw.Length > 1 ? uint.Parse(hw[1]) : 0;
                    break;
                case "--password": Password = uint.Parse(v.Replace("0x", ""), NumberStyles.HexNumber); break;
                case "--selftest": SelfTest = uint.Parse(v); break;
                case "--port":
                    var kv = v.Split('=');
                    var mp = kv[0].Split('.');
                    Ports[int.Parse(mp[0], NumberStyles.HexNumber) << 8 | int.Parse(mp[1], NumberStyles.HexNumber)] = uint.Parse(kv[1]);
                    break;
            }
        }
        Func<byte[], byte[][]> portWrite = Handlers[0x0642];
        Handlers[0x0642] = m => { if (m.Length >= 6) Ports[m[3] << 8 | m[4]] = m[5]; return portWrite(m); };
        Handlers[0x0440] = m => new[] { Reply(m, (byte)(Password == null || UInt32At(m, 4) == Password ? 0 : 1)) };
        Handlers[0x0486] = m => new[] { Reply(m, new[] { m[3] }.Concat(BigEndian(Parameter(m[3]))).ToArray()) };
        Handlers[0x0388] = m => new[] { Reply(m, BigEndian(SelfTest)) };
        Handlers[0x0682] = m => new[] { Reply(m, new[] { m[3], m[4] }.Concat(BigEndian(ReadPort(m[3] << 8 | m[4]))).ToArray()) };
        Handlers[0x0A47] = m => { Files.Remove(m[3]); return new[] { Reply(m, m[3]) }; };
        Handlers[0x0A40] = m => { if (m[4] == 1) Files[m[3]] = new List<byte>(); return new[] { Reply(m, m[3]) }; };
        Handlers[0x0A45] = m => { Files[m[3]].AddRange(m.Skip(5).Take(m[4])); return new[] { Reply(m, m[3]) }; };
        Handlers[0x0A41] = m =>
        {
            Console.WriteLine("file {0}: {1} bytes, checksum {2:X4}", m[3], Files[m[3]].Count, Sum(Files[m[3]]));
            Console.Out.Flush();
            return new[] { Reply(m, m[3]) };
        };
        Handlers[0x0A49] = m => { uint s = Sum(Files[m[3]]); return new[] { Reply(m, m[3], m[4], m[5], (byte)(s >> 8), (byte)s) }; };
        Handlers[0x0541] = m => { MessageSent = DateTime.Now; return new[] { Reply(m) }; };
    }

    static uint Parameter(int prm)
    {
        if (prm == 0x00) return uint.Parse(Isn.Substring(6), NumberStyles.HexNumber);
        if (prm == 0xEB) return uint.Parse(Isn.Substring(3, 3), NumberStyles.HexNumber);
        return 0;
    }

    static uint ReadPort(int key)
    {
        if (key == 0x0031) return Files.Values.Aggregate(0u, (s, f) => s + Sum(f)) & 0xFFFF;
        if (key == 0x040F) return DateTime.Now < MessageSent.AddSeconds(2) ? 1u : 0u;
        uint v;
        return Ports.TryGetValue(key, out v) ? v : 0;
    }

    static uint Sum(IEnumerable<byte> data) { return (uint)data.Sum(b => (int)b) & 0xFFFF; }
}
