// Part of ModbusGaugeSimulator, a stand-in for Modbus tank gauges, not part of the product: one
// slave. It answers the function codes that the tank monitor's Modbus gauges send (1-6) from its
// register map (see README.md beside this file) and replies with a Modbus exception to other
// functions (01), unknown addresses (02) and bad counts or values (03).
using System;
using System.Collections.Generic;

namespace DeviceStandIn
{
    sealed class ModbusGauge
    {
        public const int CoilCount = 64;
        public const int WritableHoldingBegin = 100;
        public const int WritableHoldingEnd = 199;

        readonly SimulatedTank _tank;
        readonly object _lock = new object();
        readonly bool[] _coils = new bool[CoilCount];
        readonly ushort[] _holding = new ushort[WritableHoldingEnd - WritableHoldingBegin + 1];

        public ModbusGauge(SimulatedTank tank)
        {
            _tank = tank;
        }

        static int u16(byte[] p, int i) => (p[i] << 8) | p[i + 1];

        static byte[] exception(byte pFunction, byte pCode) => new[] { (byte)(pFunction | 0x80), pCode };

        static byte[] bigEndian(byte[] pLittleEndian)
        {
            if (BitConverter.IsLittleEndian) Array.Reverse(pLittleEndian);
            return pLittleEndian;
        }

        /// <summary>Reverses the order of the 16-bit words, keeping each word's high byte first.</summary>
        static byte[] swapWords(byte[] pBigEndian)
        {
            var r = new byte[pBigEndian.Length];
            int words = pBigEndian.Length / 2;
            for (int w = 0; w < words; w++)
            {
                r[2 * w] = pBigEndian[2 * (words - 1 - w)];
                r[2 * w + 1] = pBigEndian[2 * (words - 1 - w) + 1];
            }
            return r;
        }

        /// <summary>The read-only measurement registers, by 0-based register address on the wire.</summary>
        static Dictionary<int, ushort> measuredRegisters(TankReading r)
        {
            var m = new Dictionary<int, ushort>();
            void put(int pAddress, byte[] pBytes)
            {
                for (int i = 0; i < pBytes.Length; i += 2) m[pAddress + i / 2] = (ushort)((pBytes[i] << 8) | pBytes[i + 1]);
            }
            // Scaled integers: level Int32 in 0.1 mm, temperature Int16 in 0.01 C, density UInt16 in
            // 0.1 kg/m3, water level UInt16 in 0.1 mm.
            put(0, bigEndian(BitConverter.GetBytes((int)Math.Round(r.LevelMm * 10))));
            put(2, bigEndian(BitConverter.GetBytes((short)Math.Round(r.TemperatureC * 100))));
            put(3, bigEndian(BitConverter.GetBytes((ushort)Math.Round(r.DensityKgM3 * 10))));
            put(4, bigEndian(BitConverter.GetBytes((ushort)Math.Round(r.WaterLevelMm * 10))));
            // The same four in engineering units (mm, C, kg/m3, mm) as floating point numbers.
            double[] values = { r.LevelMm, r.TemperatureC, r.DensityKgM3, r.WaterLevelMm };
            for (int k = 0; k < values.Length; k++)
            {
                byte[] single = bigEndian(BitConverter.GetBytes((float)values[k]));
                byte[] dbl = bigEndian(BitConverter.GetBytes(values[k]));
                put(10 + 2 * k, single);
                put(20 + 2 * k, swapWords(single));
                put(30 + 4 * k, dbl);
                put(50 + 4 * k, swapWords(dbl));
            }
            return m;
        }

        /// <summary>Takes a request PDU (function code and data) and returns the reply PDU.</summary>
        public byte[] Process(byte[] pdu)
        {
            if (pdu.Length < 1) return null;
            byte function = pdu[0];
            lock (_lock)
            {
                switch (function)
                {
                    case 1:
                    case 2:
                        return readBits(pdu, function);
                    case 3:
                    case 4:
                        return readRegisters(pdu, function);
                    case 5:
                        {
                            if (pdu.Length != 5) return exception(function, 3);
                            int address = u16(pdu, 1);
                            int value = u16(pdu, 3);
                            if (value != 0xFF00 && value != 0) return exception(function, 3);
                            if (address >= CoilCount) return exception(function, 2);
                            _coils[address] = value == 0xFF00;
                            return pdu;
                        }
                    case 6:
                        {
                            // One register, or the wider values (Int32, Single, Double) that the
                            // program writes with this function into consecutive registers.
                            if (pdu.Length < 5 || (pdu.Length - 3) % 2 != 0) return exception(function, 3);
                            int address = u16(pdu, 1);
                            int count = (pdu.Length - 3) / 2;
                            if (address < WritableHoldingBegin || address + count - 1 > WritableHoldingEnd) return exception(function, 2);
                            for (int i = 0; i < count; i++) _holding[address - WritableHoldingBegin + i] = (ushort)u16(pdu, 3 + 2 * i);
                            return pdu;
                        }
                    default:
                        return exception(function, 1);
                }
            }
        }

        byte[] readBits(byte[] pdu, byte function)
        {
            if (pdu.Length != 5) return exception(function, 3);
            int start = u16(pdu, 1);
            int count = u16(pdu, 3);
            if (count < 1 || count > 2000) return exception(function, 3);
            TankReading r = _tank.Read();
            var bits = new byte[(count + 7) / 8];
            for (int i = 0; i < count; i++)
            {
                int address = start + i;
                bool bit;
                if (function == 1)
                {
                    if (address >= CoilCount) return exception(function, 2);
                    bit = _coils[address];
                }
                else
                {
                    // Discrete inputs: 0 gauge healthy, 1 level rising, 2 level falling.
                    switch (address)
                    {
                        case 0: bit = true; break;
                        case 1: bit = r.LevelRising; break;
                        case 2: bit = !r.LevelRising; break;
                        default: return exception(function, 2);
                    }
                }
                if (bit) bits[i / 8] |= (byte)(1 << (i % 8));
            }
            var reply = new List<byte> { function, (byte)bits.Length };
            reply.AddRange(bits);
            return reply.ToArray();
        }

        byte[] readRegisters(byte[] pdu, byte function)
        {
            if (pdu.Length != 5) return exception(function, 3);
            int start = u16(pdu, 1);
            int count = u16(pdu, 3);
            if (count < 1 || count > 125) return exception(function, 3);
            Dictionary<int, ushort> measured = measuredRegisters(_tank.Read());
            var reply = new List<byte> { function, (byte)(count * 2) };
            for (int i = 0; i < count; i++)
            {
                int address = start + i;
                ushort value;
                if (measured.TryGetValue(address, out ushort m)) value = m;
                else if (function == 3 && address >= WritableHoldingBegin && address <= WritableHoldingEnd) value = _holding[address - WritableHoldingBegin];
                else return exception(function, 2);
                reply.Add((byte)(value >> 8));
                reply.Add((byte)value);
            }
            return reply.ToArray();
        }
    }
}
