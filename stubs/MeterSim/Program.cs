// Stand-in for the power meters (devices that can't be had here): plays one or more meters on
// the meter's end of a serial line and answers Modbus RTU requests addressed to one of them.
//   MeterSim PORT DATAFILE [DATAFILE ...]
// Each data file is one meter: "address N", "model CODE" (registers 0 to 7 hold the code, two
// ASCII characters a register, high byte first) and lines "REGISTER VALUE [VALUE ...]" that set
// that register and the ones after it. Lines starting with # are comments.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

static class MeterSim
{
    static readonly Dictionary<int, Dictionary<int, ushort>> Meters = new Dictionary<int, Dictionary<int, ushort>>();

    static int Main(string[] args)
    {
        if (args.Length < 2)
        {
            Console.Error.WriteLine("usage: MeterSim PORT DATAFILE [DATAFILE ...]");
            return 2;
        }
        foreach (string file in args.Skip(1)) Load(file);
        Console.WriteLine("MeterSim: meters " + string.Join(", ", Meters.Keys) + " on " + args[0]);
        while (true)
        {
            // A pseudo-terminal can fail a read when its other end goes away: open it again.
            try
            {
                using (var port = new FileStream(args[0], FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1))
                    Serve(port);
            }
            catch (IOException) { }
            System.Threading.Thread.Sleep(100);
        }
    }

    static void Load(string file)
    {
        var registers = new Dictionary<int, ushort>();
        int address = 1;
        foreach (string line in File.ReadAllLines(file))
        {
            string[] words = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            if (words.Length < 2 || words[0].StartsWith("#")) continue;
            if (words[0] == "address") address = int.Parse(words[1]);
            else if (words[0] == "model")
            {
                string code = words[1].PadRight(16, '\0');
                for (int r = 0; r < 8; r++) registers[r] = (ushort)(code[2 * r] << 8 | code[2 * r + 1]);
            }
            else
            {
                int start = int.Parse(words[0]);
                for (int i = 1; i < words.Length; i++) registers[start + i - 1] = ushort.Parse(words[i]);
            }
        }
        Meters[address] = registers;
    }

    /// <summary>Reads requests of 8 bytes; bytes that don't start a request with a good CRC are skipped.</summary>
    static void Serve(Stream port)
    {
        var frame = new List<byte>();
        int b;
        while ((b = port.ReadByte()) >= 0)
        {
            frame.Add((byte)b);
            if (frame.Count < 8) continue;
            if (Crc16(frame, 6) == (frame[6] | frame[7] << 8))
            {
                byte[] reply = Answer(frame.ToArray());
                if (reply != null) port.Write(reply, 0, reply.Length);
                port.Flush();
                frame.Clear();
            }
            else frame.RemoveAt(0);
        }
    }

    static byte[] Answer(byte[] request)
    {
        Dictionary<int, ushort> registers;
        if (!Meters.TryGetValue(request[0], out registers)) return null;
        int start = request[2] << 8 | request[3];
        int value = request[4] << 8 | request[5];
        var reply = new List<byte> { request[0], request[1] };
        if (request[1] == 3 && Enumerable.Range(start, value).All(registers.ContainsKey))
        {
            reply.Add((byte)(value * 2));
            for (int r = start; r < start + value; r++) { reply.Add((byte)(registers[r] >> 8)); reply.Add((byte)registers[r]); }
        }
        else if (request[1] == 6)
        {
            registers[start] = (ushort)value;
            reply.AddRange(request.Skip(2).Take(4));
        }
        else
        {
            reply[1] |= 0x80;
            reply.Add((byte)(request[1] == 3 ? 2 : 1));
        }
        int crc = Crc16(reply, reply.Count);
        reply.Add((byte)crc);
        reply.Add((byte)(crc >> 8));
        return reply.ToArray();
    }

    /// <summary>The Modbus CRC-16 of the first count bytes.</summary>
    static int Crc16(IList<byte> data, int count)
    {
        int crc = 0xFFFF;
        for (int n = 0; n < count; n++)
        {
            crc ^= data[n];
            for (int i = 0; i < 8; i++) crc = (crc & 1) != 0 ? crc >> 1 ^ 0xA001 : crc >> 1;
        }
        return crc;
    }
}
