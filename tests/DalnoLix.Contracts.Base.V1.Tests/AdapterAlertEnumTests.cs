using DalnoLix.Contracts.Base;
using DalnoLix.Contracts.Base.V1;
using Xunit;

// The alarm type mapping between the base enum (alarm configs and data) and the V1 enum that the
// entities store: each kind both have maps to itself, anything else to ALARM_NONE.
public class AdapterAlertEnumTests
{
    [Fact]
    public void SharedKindsMapBothWaysAndTheRestBecomesNone()
    {
        var lShared = new[] { EnumAlertType.LL, EnumAlertType.L, EnumAlertType.H, EnumAlertType.HH,
            EnumAlertType.DATAERROR, EnumAlertType.TIMEOUT, EnumAlertType.CHANGE,
            EnumAlertType.ALARM_INVALID, EnumAlertType.AlarmFault };
        foreach (var lBase in lShared)
        {
            var lV1 = AdapterAlertEnum.toEnumAlertTypeV1(lBase);
            Assert.Equal((int)lBase, (int)lV1);
            Assert.Equal(lBase, AdapterAlertEnum.toEnumAlertType(lV1));
        }

        // Only V1 knows stratification; a combined value is no single kind.
        Assert.Equal(EnumAlertType.ALARM_NONE, AdapterAlertEnum.toEnumAlertType(EnumAlertTypeV1.DensityStratification));
        Assert.Equal(EnumAlertType.ALARM_NONE, AdapterAlertEnum.toEnumAlertType(EnumAlertTypeV1.TemperatureStratification));
        Assert.Equal(EnumAlertTypeV1.ALARM_NONE, AdapterAlertEnum.toEnumAlertTypeV1(EnumAlertType.LL | EnumAlertType.H));
    }
}
