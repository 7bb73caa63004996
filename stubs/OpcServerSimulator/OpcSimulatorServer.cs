// Stand-in for an OPC DA server (OPC DA needs Windows COM, which this machine lacks), not part of the product:
// the server that Lorvinix.OpcClient creates for the ProgID "Lorvinix.OPCSimulator.1" (or its CLSID below).
// It serves four simulated tanks T01-T04 (SimulatedTank, shared with the Enraf and Modbus simulators), six items
// each, named as the program's own OPC export names its tags ("TankName.Tag"). All items are read-only.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using Lorvinix.OpcClient;
using Lorvinix.OpcClient.DA;

namespace DeviceStandIn
{
    [ProgId("Lorvinix.OPCSimulator.1")]
    [Guid("341b6d1d-5b58-4e32-938d-f7e5389adcd4")]
    [ComVisible(true)]
    public class OpcSimulatorServer : IOpcDaServer
    {
        const int TankCount = 4;

        /// <summary>Tag name and the reading it serves, in the gauge's units (mm, C, kg/m3, kPa), at the gauge's resolution.</summary>
        static readonly KeyValuePair<string, Func<TankReading, double>>[] Tags =
        {
            new KeyValuePair<string, Func<TankReading, double>>("Level", r => Math.Round(r.LevelMm, 1)),
            new KeyValuePair<string, Func<TankReading, double>>("WaterLevel", r => Math.Round(r.WaterLevelMm, 1)),
            new KeyValuePair<string, Func<TankReading, double>>("ProductTemperature", r => Math.Round(r.TemperatureC, 2)),
            new KeyValuePair<string, Func<TankReading, double>>("VapourTemperature", r => Math.Round(r.VapourTemperatureC, 2)),
            new KeyValuePair<string, Func<TankReading, double>>("MeasureDensity", r => Math.Round(r.DensityKgM3, 1)),
            new KeyValuePair<string, Func<TankReading, double>>("P1", r => Math.Round(r.BottomPressureKPa, 3)),
        };

        readonly Dictionary<string, SimulatedTank> _tanks = new Dictionary<string, SimulatedTank>();

        public OpcSimulatorServer()
        {
            for (int i = 1; i <= TankCount; i++)
            {
                _tanks.Add("T" + i.ToString("00"), new SimulatedTank(i));
            }
        }

        public string[] Browse()
        {
            return _tanks.Keys.SelectMany(tank => Tags.Select(tag => tank + "." + tag.Key)).ToArray();
        }

        public ItemValue Read(string itemId)
        {
            int dot = itemId == null ? -1 : itemId.IndexOf('.');
            if (dot < 0) return null;
            SimulatedTank tank;
            if (!_tanks.TryGetValue(itemId.Substring(0, dot), out tank)) return null;
            string tagName = itemId.Substring(dot + 1);
            foreach (var tag in Tags)
            {
                if (tag.Key != tagName) continue;
                return new ItemValue
                {
                    ItemName = itemId,
                    Value = tag.Value(tank.Read()),
                    Quality = OPCConst.OPC_QUALITY_GOOD,
                    Timestamp = DateTime.Now,
                };
            }
            return null;
        }
    }
}
