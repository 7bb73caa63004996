// EnrafSimulator: a stand-in for an Enraf CIU with its gauges on a serial line, for this
// project's runs and tests; not part of the product. It talks on its standard input and output,
// which socat joins to a pseudo terminal that the program opens as its serial port:
//   socat pty,raw,echo=0,link=/tmp/ttyENRAF EXEC:"dotnet out-stubs/EnrafSimulator/EnrafSimulator.dll 1 1 2 5"
// serves CIU address 1 with gauges 01, 02 and 05 on /tmp/ttyENRAF (see README.md beside this file).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;

namespace DeviceStandIn
{
    static class Program
    {
        const byte STX = 2;
        const byte ETX = 3;

        static int Main(string[] args)
        {
            bool verbose = args.Contains("-v");
            var numbers = args.Where(a => a != "-v").ToList();
            if (numbers.Count < 2 || !int.TryParse(numbers[0], out int ciu) || ciu < 0 || ciu > 99)
                return usage();
            var gauges = new SortedDictionary<int, EnrafGauge>();
            foreach (string a in numbers.Skip(1))
            {
                if (!int.TryParse(a, out int g) || g < 1 || g > 99) return usage();
                gauges[g] = new EnrafGauge(new SimulatedTank(g));
            }
            string ciuText = ciu.ToString(CultureInfo.InvariantCulture);
            Console.Error.WriteLine($"EnrafSimulator: CIU {ciuText}, gauges {string.Join(" ", gauges.Keys.Select(k => k.ToString("00")))}");

            using (Stream input = Console.OpenStandardInput())
            using (Stream output = Console.OpenStandardOutput())
            {
                var buffer = new List<byte>();
                var chunk = new byte[512];
                int n;
                while ((n = input.Read(chunk, 0, chunk.Length)) > 0)
                {
                    buffer.AddRange(chunk.Take(n));
                    string payload;
                    while ((payload = nextRequest(buffer)) != null)
                    {
                        string reply = answer(ciuText, gauges, payload);
                        if (verbose) Console.Error.WriteLine($"<- {payload}   -> {reply ?? "(no reply)"}");
                        if (reply == null) continue;
                        byte[] frame = createFrame(reply);
                        output.Write(frame, 0, frame.Length);
                        output.Flush();
                    }
                }
            }
            return 0;
        }

        static int usage()
        {
            Console.Error.WriteLine("usage: EnrafSimulator [-v] CIU-ADDRESS GAUGE-ADDRESS...   (CIU 0-99, gauges 1-99)");
            return 2;
        }

        /// <summary>
        /// Takes the next complete frame STX ... ETX BCC from the buffer and returns the text between
        /// STX and ETX, or null when no complete frame is there yet. Bytes before STX are dropped, a
        /// second STX before ETX restarts the frame, and frames with a wrong BCC are dropped.
        /// </summary>
        static string nextRequest(List<byte> pBuffer)
        {
            while (true)
            {
                int begin = pBuffer.IndexOf(STX);
                if (begin < 0) { pBuffer.Clear(); return null; }
                if (begin > 0) pBuffer.RemoveRange(0, begin);
                int end = pBuffer.IndexOf(ETX);
                if (end < 0 || end == pBuffer.Count - 1) return null;
                int restart = pBuffer.IndexOf(STX, 1, end - 1);
                if (restart > 0) { pBuffer.RemoveRange(0, restart); continue; }

                byte bcc = pBuffer[end + 1];
                byte[] payload = pBuffer.GetRange(1, end - 1).ToArray();
                pBuffer.RemoveRange(0, end + 2);
                if (computeBcc(payload) != (bcc & 0x7F))
                {
                    Console.Error.WriteLine("EnrafSimulator: frame with a wrong BCC dropped: " + Encoding.ASCII.GetString(payload));
                    continue;
                }
                return Encoding.ASCII.GetString(payload);
            }
        }

        /// <summary>XOR of (byte And 7F) over the bytes after STX up to and including ETX.</summary>
        static byte computeBcc(byte[] pPayload)
        {
            byte x = ETX;
            foreach (byte b in pPayload) x ^= (byte)(b & 0x7F);
            return x;
        }

        static byte[] createFrame(string pPayload)
        {
            byte[] payload = Encoding.ASCII.GetBytes(pPayload);
            var frame = new List<byte>(payload.Length + 3) { STX };
            frame.AddRange(payload);
            frame.Add(ETX);
            frame.Add(computeBcc(payload));
            return frame.ToArray();
        }

        /// <summary>
        /// Request text: CIU address, then either a CIU-level request (instrument, record) or gauge
        /// address (2 digits), instrument 'B', record letter and, for record Z, the command. Returns the
        /// reply text, or null for a request to another CIU or one this CIU does not answer.
        /// </summary>
        static string answer(string pCiu, SortedDictionary<int, EnrafGauge> pGauges, string pRequest)
        {
            if (!pRequest.StartsWith(pCiu, StringComparison.Ordinal)) return null;
            string rest = pRequest.Substring(pCiu.Length);
            if (rest.Length >= 2 && !char.IsDigit(rest[0]))
            {
                // CIU-level request (e.g. the CIU search "BX"): '@' and the gauge addresses it serves.
                return pCiu + "@" + string.Concat(pGauges.Keys.Select(k => k.ToString("00", CultureInfo.InvariantCulture)));
            }
            if (rest.Length < 4 || !char.IsDigit(rest[0]) || !char.IsDigit(rest[1]) || rest[2] != 'B') return null;
            int address = int.Parse(rest.Substring(0, 2), CultureInfo.InvariantCulture);
            // 'P': the addressed gauge does not answer.
            if (!pGauges.TryGetValue(address, out EnrafGauge gauge)) return pCiu + "P";
            char record = rest[3];
            string data = record == 'Z' ? gauge.AnswerZ(rest.Substring(4)) : gauge.AnswerRecord(record);
            if (data == null) return null;
            return pCiu + rest.Substring(0, 2) + "B" + record + data;
        }
    }
}
