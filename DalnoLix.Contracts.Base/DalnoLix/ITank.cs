using System;

namespace DalnoLix.Contracts
{
    /// <summary>
    /// Something that belongs to a tank (DalnoLix.Entity's GaugeData implements fTankGID through it).
    /// </summary>
    public interface ITank
    {
        Guid fTankGID { get; set; }
    }
}
