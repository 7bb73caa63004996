// Part of the device stand-ins (EnrafSimulator, ModbusGaugeSimulator), not part of the product:
// the simulated tank behind one gauge address. Its level, temperatures, density and water level
// move slowly over time, each gauge address with its own phase and product density.
using System;
using System.Diagnostics;

namespace DeviceStandIn
{
    /// <summary>The values of one tank at one moment.</summary>
    sealed class TankReading
    {
        public double LevelMm;
        public bool LevelRising;
        public double TemperatureC;
        public double VapourTemperatureC;
        public double DensityKgM3;
        public double WaterLevelMm;

        /// <summary>Bottom-mounted pressure sensor (P1), hydrostatic head in kPa.</summary>
        public double BottomPressureKPa => DensityKgM3 * 9.80665 * LevelMm / 1000.0 / 1000.0;

        /// <summary>Temperature element i (0 = lowest) of a multi-point probe, or null when absent.</summary>
        public double? ElementTemperatureC(int index)
        {
            if (index < 0 || index >= SimulatedTank.TemperatureElements) return null;
            // Elements in the liquid read the product (a little cooler towards the bottom),
            // elements above it read the vapour.
            return SimulatedTank.ElementHeightMm(index) <= LevelMm
                ? TemperatureC - 0.05 * (SimulatedTank.TemperatureElements - 1 - index)
                : VapourTemperatureC;
        }

        /// <summary>Density profile point i (0 = bottom) of a servo density run: height in mm.</summary>
        public double ProfileHeightMm(int index) => LevelMm * (2 * index + 1) / 20.0;

        /// <summary>Density profile point i (0 = bottom): density in kg/m3, a little denser at the bottom.</summary>
        public double ProfileDensityKgM3(int index) => DensityKgM3 + 0.1 * (9 - index) - 0.45;
    }

    sealed class SimulatedTank
    {
        public const int TemperatureElements = 8;
        public const double TankHeightMm = 20000;
        static readonly Stopwatch Clock = Stopwatch.StartNew();

        readonly int _address;
        readonly double _phase;

        public SimulatedTank(int address)
        {
            _address = address;
            _phase = address * 0.9;
        }

        /// <summary>Mounting height of temperature element i in mm.</summary>
        public static double ElementHeightMm(int index) => 500 + 2000 * index;

        double Wave(double t, double periodSeconds) => Math.Sin(2 * Math.PI * t / periodSeconds + _phase);

        public TankReading Read()
        {
            double t = Clock.Elapsed.TotalSeconds;
            var r = new TankReading
            {
                // Level between 6 m and 14 m, a full swing in 30 minutes (at most about 14 mm/s).
                LevelMm = 10000 + 4000 * Wave(t, 1800),
                LevelRising = Math.Cos(2 * Math.PI * t / 1800 + _phase) > 0,
                TemperatureC = 25 + 3 * Wave(t, 3600),
                DensityKgM3 = 800 + 25 * (_address % 8) + 1.5 * Wave(t, 2400),
                WaterLevelMm = 150 + 50 * Wave(t, 7200),
            };
            r.VapourTemperatureC = r.TemperatureC - 4;
            return r;
        }
    }
}
