/*
 * Contract for an alert definition: an EnumAlertType, a flag, three settings for a limit tied to a
 * named property, and nullable decimal minimum and maximum bounds.
 */
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// 报警代码的定义接口
  /// </summary>
  public interface IAlertFieldDefind {
    EnumAlertType mAlertType { get; set; }
    bool mEnableTempAlert { get; set; }

    bool enableDynamicByProperty { get; set; }
    string propertyNameForDynamic { get; set; }
    double dynamicBaseValue { get; set; }

    decimal? mAlertMinValue { get; set; }
    decimal? mAlertMaxValue { get; set; }
  }
}
