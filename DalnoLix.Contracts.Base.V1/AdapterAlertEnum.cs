/*
 * Converts alert types between EnumAlertType and the V1 enum, either generically by member name or
 * through two explicit switches. The switches translate nine matching members and send every other
 * value to the target's ALARM_NONE.
 */
using System;
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    public static class AdapterAlertEnum
    {
        /// <summary>
        /// T2 cannot be inferred from the argument, so this method runs only with explicit type
        /// arguments; a plain toEnumAlertTypeV1(x) call binds to the switch overload below.
        /// </summary>
        public static T2 toEnumAlertTypeV1<T1, T2>(T1 pEnum)
            where T1 : System.Enum
            where T2 : System.Enum
        {
            // Converts by name rather than by number: Enum.Parse throws ArgumentException when the
            // name produced by ToString is not a member of T2.
            return (T2)Enum.Parse(typeof(T2), pEnum.ToString());
        }

        public static EnumAlertTypeV1 toEnumAlertTypeV1(EnumAlertType pEnum)
        {
            switch(pEnum)
            {
                case EnumAlertType.LL:
                    return EnumAlertTypeV1.LL;
                case EnumAlertType.L:
                    return EnumAlertTypeV1.L;
                case EnumAlertType.H:
                    return EnumAlertTypeV1.H;
                case EnumAlertType.HH:
                    return EnumAlertTypeV1.HH;
                case EnumAlertType.DATAERROR:
                    return EnumAlertTypeV1.DATAERROR;
                case EnumAlertType.TIMEOUT:
                    return EnumAlertTypeV1.TIMEOUT;
                case EnumAlertType.CHANGE:
                    return EnumAlertTypeV1.CHANGE;
                case EnumAlertType.ALARM_INVALID:
                    return EnumAlertTypeV1.ALARM_INVALID;
                case EnumAlertType.AlarmFault:
                    return EnumAlertTypeV1.AlarmFault;
            }

            // Cases compare whole values, so unlisted members and combined values all come back as
            // ALARM_NONE.
            return EnumAlertTypeV1.ALARM_NONE;
        }

        public static EnumAlertType toEnumAlertType(EnumAlertTypeV1 pEnum)
        {
            switch (pEnum)
            {
                case EnumAlertTypeV1.LL:
                    return EnumAlertType.LL;
                case EnumAlertTypeV1.L:
                    return EnumAlertType.L;
                case EnumAlertTypeV1.H:
                    return EnumAlertType.H;
                case EnumAlertTypeV1.HH:
                    return EnumAlertType.HH;
                case EnumAlertTypeV1.DATAERROR:
                    return EnumAlertType.DATAERROR;
                case EnumAlertTypeV1.TIMEOUT:
                    return EnumAlertType.TIMEOUT;
                case EnumAlertTypeV1.CHANGE:
                    return EnumAlertType.CHANGE;
                case EnumAlertTypeV1.ALARM_INVALID:
                    return EnumAlertType.ALARM_INVALID;
                case EnumAlertTypeV1.AlarmFault:
                    return EnumAlertType.AlarmFault;
            }

            // For example, LL | H (0x0005) matches no case and DensityStratification has none, so
            // both return ALARM_NONE.
            return EnumAlertType.ALARM_NONE;
        }
    }
}
