// Part of EnrafSimulator, a stand-in for an Enraf CIU and its gauges, not part of the product:
// one simulated gauge. It answers the record requests (B + record letter) and the Z commands
// that the tank monitor (DalnoLix.TankMonitor, DalnoLix.TankMonitor.LNG) and the gauge debug tool (DALNOLIX.GaugeDebug) send, in the layout that their
// parsers read (see README.md beside this file).
using System;
using System.Collections.Generic;
using System.Globalization;

namespace DeviceStandIn
{
    sealed class EnrafGauge
    {
        const char Normal = '-';
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        // Items whose replies end in a flag character: '&' would mean manual/alarm, blank is normal.
        static readonly HashSet<string> FlaggedItems = new HashSet<string> { "LG", "LM", "LN", "LP", "RF", "RG" };
        // Commands that start or stop a gauge action and are acknowledged with '&' (accepted, executing).
        static readonly HashSet<string> Actions = new HashSet<string> { "I1", "I3", "TP", "UN", "RS", "CA", "AR", "TG" };

        readonly SimulatedTank _tank;
        readonly object _lock = new object();
        // Gauge parameter items, read with "XX" and written with "XX=value".
        readonly Dictionary<string, string> _items = new Dictionary<string, string>
        {
            ["MY"] = "18000", ["MO"] = "8", ["MK"] = "500", ["MI"] = "300", ["CE"] = "0", ["Q1"] = "0",
            ["LG"] = "2000", ["LM"] = "19000", ["LN"] = "1000", ["LP"] = "200", ["RF"] = "0", ["RG"] = "0",
            ["ES"] = "0000", ["EP"] = "000", ["EM"] = "0", ["EH"] = "0", ["EE"] = "0",
        };
        DateTime? _waterRunSince;
        DateTime? _densityRunSince;

        public EnrafGauge(SimulatedTank tank)
        {
            _tank = tank;
        }

        static string Level6(double mm) => Math.Round(Math.Min(Math.Max(mm, 0), 199997)).ToString("000000", Inv);
        static string Temp6(double c) => c.ToString("+000.0;-000.0", Inv);
        static string Density6(double kgm3) => kgm3.ToString("0000.0", Inv);
        static string Pressure(double kpa) => kpa.ToString("+000.000;-000.000", Inv);

        /// <summary>Level status: D searching water, W water found (the level field then holds the water level), R density run, - normal.</summary>
        char LevelStatus(out bool waterInLevelField)
        {
            waterInLevelField = false;
            var now = DateTime.UtcNow;
            if (_waterRunSince.HasValue)
            {
                if ((now - _waterRunSince.Value).TotalSeconds < 5) return 'D';
                waterInLevelField = true;
                return 'W';
            }
            if (_densityRunSince.HasValue && (now - _densityRunSince.Value).TotalSeconds < 15) return 'R';
            return Normal;
        }

        /// <summary>Data of record B + pRecord, after the record letter.</summary>
        public string AnswerRecord(char pRecord)
        {
            lock (_lock)
            {
                var r = _tank.Read();
                char levelStatus = LevelStatus(out bool water);
                string levelBlock = Normal.ToString() + levelStatus + Level6(water ? r.WaterLevelMm : r.LevelMm);
                string tempBlock = Normal + Temp6(r.TemperatureC);
                switch (pRecord)
                {
                    case 'A':
                    case 'B':
                    case 'E':
                        return levelBlock;
                    case 'C':
                        return Normal.ToString() + Normal + Temp6(r.TemperatureC);
                    case 'D':
                    case 'F':
                        return levelBlock + tempBlock;
                    case 'M':
                        return Normal.ToString() + Normal + Math.Round(r.WaterLevelMm).ToString("00000000", Inv);
                    default:
                        return Normal.ToString() + levelStatus;
                }
            }
        }

        /// <summary>Data of a Z reply: the first two characters of the command, then its value.</summary>
        public string AnswerZ(string pCommand)
        {
            if (pCommand.Length < 2) return null;
            string code = pCommand.Substring(0, 2);
            lock (_lock)
            {
                int eq = pCommand.IndexOf('=');
                if (eq >= 0)
                {
                    _items[code] = pCommand.Substring(eq + 1);
                    return ItemReply(code);
                }
                if (code == "EX")
                {
                    // Leaves the protection level entered with W2=...
                    _items.Remove("W2");
                    return code;
                }
                if (Actions.Contains(code))
                {
                    startOrStop(code);
                    return code + "&";
                }
                string measured = Measured(code);
                if (measured != null) return code + measured;
                if (_items.ContainsKey(code)) return ItemReply(code);
                // No such value on this gauge.
                return code + "!";
            }
        }

        string ItemReply(string pCode) => pCode + _items[pCode] + (FlaggedItems.Contains(pCode) ? " " : "");

        void startOrStop(string pCode)
        {
            switch (pCode)
            {
                case "I3":
                    _waterRunSince = DateTime.UtcNow;
                    _densityRunSince = null;
                    break;
                case "TP":
                    _densityRunSince = DateTime.UtcNow;
                    _waterRunSince = null;
                    break;
                case "I1":
                case "UN":
                case "RS":
                    _waterRunSince = null;
                    _densityRunSince = null;
                    break;
            }
        }

        /// <summary>Values computed from the simulated tank, or null when pCode is none of them.</summary>
        string Measured(string pCode)
        {
            var r = _tank.Read();
            char kind = pCode[0];
            int hex = HexDigit(pCode[1]);
            switch (pCode)
            {
                case "3A":
                    return Normal.ToString() + LevelStatus(out _);
                case "SC":
                    return ServoDensityStatus() + Density6(r.DensityKgM3);
                case "AG":
                    return "@@@@" + Temp6(r.VapourTemperatureC);
                case "AP":
                    return "@@@@" + Temp6(r.TemperatureC);
                case "P1":
                    return "@@@@@" + Pressure(r.BottomPressureKPa);
                case "P2":
                    // Second sensor 2 m above the bottom.
                    return "@@@@@" + Pressure(r.DensityKgM3 * 9.80665 * Math.Max(0, r.LevelMm - 2000) / 1e6);
                case "P3":
                    // Vapour space pressure.
                    return "@@@@@" + Pressure(0.5 + 0.001 * r.VapourTemperatureC);
                case "P7":
                    // Net liquid height: level above the water.
                    return "@@@@@" + Level6(r.LevelMm - r.WaterLevelMm);
                case "DQ":
                case "QQ":
                    return Normal.ToString() + Normal + Density6(r.DensityKgM3);
            }
            if (kind == 'U' && hex >= 0)
                return hex < SimulatedTank.TemperatureElements ? "--" + Level6(SimulatedTank.ElementHeightMm(hex)) : "!";
            if (kind == 'V' && hex >= 0)
            {
                double? t = r.ElementTemperatureC(hex);
                return t.HasValue ? "--" + Temp6(t.Value) : "!";
            }
            if (kind == 'D' && hex >= 0 && hex <= 9) return "--" + Level6(r.ProfileHeightMm(hex));
            if (kind == 'R' && hex >= 0 && hex <= 9) return Normal + Density6(r.ProfileDensityKgM3(hex));
            return null;
        }

        /// <summary>
        /// Servo density run state in one status character: 'A' (bit 0) initialising for 2 s after TP,
        /// 'B' waiting while the displacer measures until 15 s, '@' (no bits) done or idle.
        /// </summary>
        char ServoDensityStatus()
        {
            if (!_densityRunSince.HasValue) return '@';
            double s = (DateTime.UtcNow - _densityRunSince.Value).TotalSeconds;
            return s < 2 ? 'A' : s < 15 ? 'B' : '@';
        }

        static int HexDigit(char c)
        {
            if (c >= '0' && c <= '9') return c - '0';
            if (c >= 'A' && c <= 'F') return c - 'A' + 10;
            return -1;
        }
    }
}
