// ModbusGaugeSimulator: a stand-in for Modbus tank gauges, for this project's runs and tests; not
// part of the product. Modbus TCP on 127.0.0.1 (--tcp PORT) and Modbus RTU on its standard input
// and output (--rtu), which socat joins to a pseudo terminal that the program opens as its port:
//   socat pty,raw,echo=0,link=/tmp/ttyMODBUS EXEC:"dotnet out-stubs/ModbusGaugeSimulator/ModbusGaugeSimulator.dll --rtu --tcp 5020 1 2"
// serves slaves 1 and 2 on both (see README.md beside this file).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace DeviceStandIn
{
    static class Program
    {
        static bool _verbose;

        static int Main(string[] args)
        {
            int tcpPort = 0;
            bool rtu = false;
            var slaves = new SortedDictionary<byte, ModbusGauge>();
            for (int i = 0; i < args.Length; i++)
            {
                if (args[i] == "-v") _verbose = true;
                else if (args[i] == "--rtu") rtu = true;
                else if (args[i] == "--tcp" && i + 1 < args.Length && int.TryParse(args[i + 1], out tcpPort) && tcpPort > 0 && tcpPort < 65536) i++;
                else if (byte.TryParse(args[i], out byte s) && s >= 1 && s <= 247) slaves[s] = new ModbusGauge(new SimulatedTank(s));
                else return usage();
            }
            if (slaves.Count == 0 || (tcpPort == 0 && !rtu)) return usage();
            Console.Error.WriteLine($"ModbusGaugeSimulator: slaves {string.Join(" ", slaves.Keys)}" +
                (tcpPort > 0 ? $", TCP 127.0.0.1:{tcpPort}" : "") + (rtu ? ", RTU on stdin/stdout" : ""));

            if (tcpPort > 0)
            {
                var listener = new TcpListener(IPAddress.Loopback, tcpPort);
                listener.Start();
                new Thread(() => acceptClients(listener, slaves)) { IsBackground = true }.Start();
            }
            if (rtu)
            {
                // Ends when socat closes the line.
                serveRtu(slaves);
                return 0;
            }
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }

        static int usage()
        {
            Console.Error.WriteLine("usage: ModbusGaugeSimulator [-v] [--tcp PORT] [--rtu] SLAVE-ADDRESS...   (at least one of --tcp, --rtu; slaves 1-247)");
            return 2;
        }

        static string hex(IEnumerable<byte> pBytes) => string.Join(" ", pBytes.Select(b => b.ToString("X2")));

        static byte[] answer(SortedDictionary<byte, ModbusGauge> pSlaves, byte pUnit, byte[] pPdu)
        {
            return pSlaves.TryGetValue(pUnit, out ModbusGauge slave) ? slave.Process(pPdu) : null;
        }

        #region "RTU"
        /// <summary>CRC-16/Modbus (initial FFFF, reflected polynomial A001), low byte first on the wire.</summary>
        static ushort crc16(IList<byte> pBytes, int pCount)
        {
            ushort crc = 0xFFFF;
            for (int i = 0; i < pCount; i++)
            {
                crc ^= pBytes[i];
                for (int b = 0; b < 8; b++) crc = (crc & 1) != 0 ? (ushort)((crc >> 1) ^ 0xA001) : (ushort)(crc >> 1);
            }
            return crc;
        }

        /// <summary>
        /// Length of the frame at the start of the buffer whose CRC checks, 0 while more bytes are needed,
        /// -1 when the first byte can start no frame.
        /// </summary>
        static int frameLength(List<byte> pBuffer)
        {
            int max = Math.Min(pBuffer.Count, 256);
            for (int length = 4; length <= max; length++)
            {
                ushort crc = crc16(pBuffer, length - 2);
                if (pBuffer[length - 2] == (byte)crc && pBuffer[length - 1] == (byte)(crc >> 8)) return length;
            }
            // Requests of functions 1-5 are 8 bytes; function 6 with a wider value up to 12.
            int expected = pBuffer.Count < 2 ? 256 : pBuffer[1] >= 1 && pBuffer[1] <= 5 ? 8 : pBuffer[1] == 6 ? 12 : 256;
            return pBuffer.Count >= expected ? -1 : 0;
        }

        static void serveRtu(SortedDictionary<byte, ModbusGauge> pSlaves)
        {
            using (Stream input = Console.OpenStandardInput())
            using (Stream output = Console.OpenStandardOutput())
            {
                var buffer = new List<byte>();
                var chunk = new byte[512];
                int n;
                while ((n = input.Read(chunk, 0, chunk.Length)) > 0)
                {
                    buffer.AddRange(chunk.Take(n));
                    while (buffer.Count >= 4)
                    {
                        int length = frameLength(buffer);
                        if (length == 0) break;
                        if (length < 0) { buffer.RemoveAt(0); continue; }
                        byte[] frame = buffer.GetRange(0, length).ToArray();
                        buffer.RemoveRange(0, length);
                        // Frames for other slaves on the line (and broadcasts) get no reply.
                        byte[] pdu = answer(pSlaves, frame[0], frame.Skip(1).Take(length - 3).ToArray());
                        if (_verbose) Console.Error.WriteLine($"RTU <- {hex(frame)}   -> {(pdu == null ? "(no reply)" : hex(pdu))}");
                        if (pdu == null) continue;
                        var reply = new List<byte> { frame[0] };
                        reply.AddRange(pdu);
                        ushort crc = crc16(reply, reply.Count);
                        reply.Add((byte)crc);
                        reply.Add((byte)(crc >> 8));
                        output.Write(reply.ToArray(), 0, reply.Count);
                        output.Flush();
                    }
                }
            }
        }
        #endregion

        #region "TCP"
        static void acceptClients(TcpListener pListener, SortedDictionary<byte, ModbusGauge> pSlaves)
        {
            while (true)
            {
                TcpClient client = pListener.AcceptTcpClient();
                new Thread(() => serveTcpClient(client, pSlaves)) { IsBackground = true }.Start();
            }
        }

        static bool readExactly(Stream pStream, byte[] pBuffer, int pCount)
        {
            int read = 0;
            while (read < pCount)
            {
                int n = pStream.Read(pBuffer, read, pCount - read);
                if (n <= 0) return false;
                read += n;
            }
            return true;
        }

        /// <summary>MBAP header: transaction id (2), protocol id 0 (2), length of unit + PDU (2), unit id (1).</summary>
        static void serveTcpClient(TcpClient pClient, SortedDictionary<byte, ModbusGauge> pSlaves)
        {
            try
            {
                using (pClient)
                using (NetworkStream stream = pClient.GetStream())
                {
                    var header = new byte[7];
                    while (readExactly(stream, header, 7))
                    {
                        int length = (header[4] << 8) | header[5];
                        if (header[2] != 0 || header[3] != 0 || length < 2 || length > 254) return;
                        var pdu = new byte[length - 1];
                        if (!readExactly(stream, pdu, pdu.Length)) return;
                        // A unit id that no slave has: exception 0B (gateway target device failed to respond).
                        byte[] reply = answer(pSlaves, header[6], pdu) ?? new[] { (byte)(pdu[0] | 0x80), (byte)0x0B };
                        if (_verbose) Console.Error.WriteLine($"TCP <- {hex(header.Concat(pdu))}   -> {hex(reply)}");
                        var frame = new List<byte> { header[0], header[1], 0, 0, (byte)((reply.Length + 1) >> 8), (byte)(reply.Length + 1), header[6] };
                        frame.AddRange(reply);
                        stream.Write(frame.ToArray(), 0, frame.Count);
                    }
                }
            }
            catch (IOException)
            {
                // The program closed or reset the connection.
            }
        }
        #endregion
    }
}
