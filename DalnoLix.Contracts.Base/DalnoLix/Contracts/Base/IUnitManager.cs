using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Converts and formats values between each quantity's default unit and the unit shown in the
    /// UI. It is IDisposable, so the owner must dispose it.
    /// </summary>
    public interface IUnitManager : IDisposable
    {
        /// <summary>
        /// 长度单位的默认单位,暂时写入配置文件中
        /// </summary>
        EMLengthUnit mDefaultLengthUnit { get; }
        /// <summary>
        /// 体积的默认单位
        /// </summary>
        EMVolumeUnit mDefaultVolumeUnit { get; }
        /// <summary>
        /// 质量的默认单位
        /// </summary>
        EMWeightUnit mDefaultWeightUnit { get; }
        /// <summary>
        /// 压差/压力的默认单位
        /// </summary>
        EMPressureUnit mDefaultPressureUnit { get; }
        /// <summary>
        /// 温度的默认单位
        /// </summary>
        EMTemperatureUnit mDefaultTemperatureUnit { get; }
        /// <summary>
        /// 密度的默认单位
        /// </summary>
        EMDensityUnit mDefaultDensityUnit { get; }
        /// <summary>
        /// 体积流量的默认单位
        /// </summary>
        EMVolumeFlowUnit mDefaultVolumeFlowUnit { get; }
        /// <summary>
        /// 质量流量的默认单位
        /// </summary>
        EMWeightFlowUnit mDefaultWeightFlowUnit { get; }
        /// <summary>
        /// 液位流量的默认单位
        /// </summary>
        EMLevelFlowUnit mDefaultLevelFlowUnit { get; }
        /// <summary>
        /// 时间的默认单位
        /// </summary>
        EMTimeSpan mDefaultTimeSpanUnit { get; }
        /// <summary>
        /// 体积数据类型转换，将n1转换为从eFrom转换为eTo
        /// </summary>
        /// <param name="n1">要转换的数值</param>
        /// <param name="eFrom">转换的源单位</param>
        /// <param name="eTo">转换的目标单位</param>
        /// <returns></returns>
        decimal changeVolumeUnit(decimal n1, EMVolumeUnit eFrom, EMVolumeUnit eTo);

        /// <summary>
        ///  质量数据类型转化，将n1转化为从eFrom转化为eTo
        /// </summary>
        /// <param name="n1">要转换的数值</param>
        /// <param name="eFrom">被转换数值的单位</param>
        /// <param name="eTo">反的单位数值的单位</param>
        /// <returns></returns>
        decimal changeWeightUnit(decimal n1, EMWeightUnit eFrom, EMWeightUnit eTo);


        /// <summary>
        /// 密度数据类型转化，将pValue转化为从pFrom转化为pTo
        /// </summary>
        /// <param name="pValue">要转换的数值</param>
        /// <param name="pFrom">被转换数值的单位</param>
        /// <param name="pTo">反的单位数值的单位</param>
        /// <returns></returns>
        decimal changeDensityUnit(decimal pValue, EMDensityUnit pFrom, EMDensityUnit pTo);

        /// <summary>
        /// 长度数据类型转换，将n1转换为从eFrom转换为eTo
        /// </summary>
        /// <param name="n1">要转换的数值</param>
        /// <param name="eFrom">转换的源单位</param>
        /// <param name="eTo">转换的目标单位</param>
        /// <returns></returns>
        decimal changeLengthUnit(decimal n1, EMLengthUnit eFrom, EMLengthUnit eTo);

        /// <summary>
        /// 压力数据类型转换
        /// </summary>
        /// <param name="pValue">要转换的数值</param>
        /// <param name="pFrom">转换的源单位</param>
        /// <param name="pTo">转换的目标单位</param>
        /// <returns></returns>
        decimal changePressureUnit(decimal pValue, EMPressureUnit pFrom, EMPressureUnit pTo);

        /// <summary>
        /// 温度温度数据类型转换，将pValue转换为从pFrom转换为pTo
        /// </summary>
        /// <param name="pValue">要转换的数值</param>
        /// <param name="pFrom">转换的源单位</param>
        /// <param name="pTo">转换的目标单位</param>
        /// <returns></returns>
        decimal changeTemperatureUnit(decimal pValue, EMTemperatureUnit pFrom, EMTemperatureUnit pTo);

        #region 从默认到界面

        /// <summary>
        /// 将n值转化为UI显示需要的单位
        /// </summary>
        /// <param name="pValue">需要转化的值</param>
        decimal densityToUI(decimal pValue);


        /// <summary>
        /// 密度数据类型转换，将pValue从当前默认单位转换为pToUnit设置的单位
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        /// <param name="pToUnit">转换的目标单位</param>
        /// <returns></returns>
        decimal changeDensityDefaultTo(decimal pValue, EMDensityUnit pToUnit);

        /// <summary>
        /// 将pValue值转化为UI显示需要的单位
        /// </summary>
        /// <param name="pValue">需要转化的值</param>
        decimal lengthToUI(decimal pValue);

        /// <summary>
        /// 长度数据类型转换，将pValue从当前默认单位转换为pToUnit设置的单位
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        /// <param name="pToUnit">转换的目标单位</param>
        /// <returns></returns>
        decimal changeLengthDefaultTo(decimal pValue, EMLengthUnit pToUnit);

        /// <summary>
        /// 压差转换将输入值en（从压力默认单位转换到pToUnit）
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        /// <param name="pToUnit">目标单位</param>
        /// <returns></returns>
        decimal changeDefaultPressureTo(decimal pValue, EMPressureUnit pToUnit);

        /// <summary>
        /// 将n值转化为UI的压力类型
        /// pValue参数默认压力的值
        /// </summary>
        decimal pressureToUI(decimal pValue);

        /// <summary>
        /// 将n的时间类型的值转化为界面显示需要的包装类型
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        /// <returns></returns>
        decimal timeSpanDefaultToUI(decimal pValue);

        /// <summary>
        /// 时间数据类型的转换
        /// </summary>
        /// <param name="pValue">需要转换的值</param>
        /// <param name="eFrom">转换之前的单位</param>
        /// <param name="eTo">转换到的单位</param>
        /// <returns></returns>
        decimal changeTimeSpanUnit(decimal? pValue, EMTimeSpan eFrom, EMTimeSpan eTo);

        /// <summary>
        /// 根据类型将数值转换为当前界面的数据
        /// </summary>
        /// <param name="pUnitClass">数值的单位类型</param>
        /// <param name="pValue">需要转换的数值</param>
        /// <returns></returns>
        decimal changeToUIByClass(EMUnitClass pUnitClass, decimal pValue);

        /// <summary>
        /// 根据类型将数值转换为当前界面的数据
        /// </summary>
        /// <param name="pUnitClass">数值的单位类型</param>
        /// <param name="pValue">需要转换的数值</param>
        /// <returns></returns>
        decimal? changeToUIByClass(EMUnitClass pUnitClass, decimal? pValue);

        /// <summary>
        /// 根据类型将界面的数据转换为默认的数据
        /// </summary>
        /// <param name="pUnitClass">数值的单位类型</param>
        /// <param name="pValue">需要转换的数值</param>
        /// <returns></returns>
        decimal changeUIToDefaultByClass(EMUnitClass pUnitClass, decimal pValue);

        /// <summary>
        /// 根据类型将界面的数据转换为默认的数据
        /// </summary>
        /// <param name="pUnitClass">数值的单位类型</param>
        /// <param name="pValue">需要转换的数值</param>
        /// <returns></returns>
        decimal? changeUIToDefaultByClass(EMUnitClass pUnitClass, decimal? pValue);

        /// <summary>
        /// 将m值转换为界面显示类型
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        decimal volumeDefaultToUI(decimal pValue);

        /// <summary>
        /// 将m值转化为UI的包装类型
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        decimal weightToUI(decimal pValue);

        /// <summary>
        /// 取得标定后的温度值
        /// </summary>
        /// <param name="pValue"></param>
        /// <returns></returns>
        decimal temperatureFromGauge(decimal pValue);

        /// <summary>
        /// 将m值转化为UI显示需要的包装类型
        /// </summary>
        /// <param name="pValue">默认单位的值</param>
        decimal temperatureToUI(decimal pValue);


        #endregion

        /// <summary>
        /// 格式化数据显示的样式
        /// </summary>
        /// <param name="format1">The format1.</param>
        /// <param name="arg">The argument.</param>
        /// <param name="formatProvider">The format provider.</param>
        /// <returns></returns>
        string Format(string format1, object arg, IFormatProvider formatProvider);

        /// <summary>
        /// Gets the format.
        /// </summary>
        /// <param name="formatType"></param>
        /// <returns></returns>
        object GetFormat(Type formatType);

        /// <summary>
        /// Formats the density to UI.
        /// </summary>
        /// <param name="pDensity">The p density.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatDensityToUI(decimal? pDensity, bool pShowUnit = false);

        /// <summary>
        /// Formats the length to UI.
        /// </summary>
        /// <param name="pLength">Length of the p.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatLengthToUI(decimal? pLength, bool pShowUnit = false);

        /// <summary>
        /// Formats the pressure to UI.
        /// </summary>
        /// <param name="pPressure">The pressure.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatPressureToUI(decimal? pPressure, bool pShowUnit = false);

        /// <summary>
        /// Formats the temperature to UI.
        /// </summary>
        /// <param name="pTemperature">The p temperature.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatTemperatureToUI(decimal? pTemperature, bool pShowUnit = false);

        /// <summary>
        /// 分类解析时间差类型
        /// </summary>
        /// <param name="pTimeSpan"></param>
        /// <returns></returns>
        string formatTimeSpan(decimal? pTimeSpan, EMTimeSpan pUnit, bool pShowUnit = false);

        /// <summary>
        /// 为显示值取得指定分类的合适的字符形式
        /// </summary>
        /// <param name="pUnitClass">值单位的分类</param>
        /// <param name="pValue">显示值</param>
        /// <param name="pShowUnit">是否显示说明性质的单位信息</param>
        /// <param name="pTempDecimalPlace">临时的小数点方式</param>
        string formatToUIByUnitClass(EMUnitClass pUnitClass, decimal? pValue, bool pShowUnit = false, int pTempDecimalPlace = -1);

        /// <summary>
        /// 为显示值取得指定分类的合适的字符形式
        /// </summary>
        /// <param name="pUnitClass">值单位的分类</param>
        /// <param name="pValue">显示值</param>
        /// <param name="pShowUnit">是否显示说明性质的单位信息</param>
        /// <param name="pTempDecimalPlace">临时的小数点方式</param>
        string formatByUnitClass(EMUnitClass pUnitClass, decimal? pValue, bool pShowUnit = false, int pTempDecimalPlace = -1);

        /// <summary>
        /// Formats the volume to UI.
        /// </summary>
        /// <param name="pVolume">The p volume.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatVolumeToUI(decimal? pVolume, bool pShowUnit = false);

        /// <summary>
        /// Formats the weight to UI.
        /// </summary>
        /// <param name="pWeight">The p weight.</param>
        /// <param name="pShowUnit">if set to <c>true</c> [p show unit].</param>
        /// <returns></returns>
        string formatWeightToUI(decimal? pWeight, bool pShowUnit = false);

        /// <summary>
        /// Gets the default decimal place.
        /// </summary>
        /// <param name="pUnitClass">The p unit class.</param>
        /// <returns></returns>
        int getDefaultDecimalPlace(EMUnitClass pUnitClass);

        /// <summary>
        /// Gets the default unit text.
        /// </summary>
        /// <param name="pUnit">The p unit.</param>
        /// <param name="pDefaultUnitText">The p default unit text.</param>
        /// <returns></returns>
        string getDefaultUnitText(EMUnitClass pUnit, string pDefaultUnitText = "");

        /// <summary>
        /// Gets the density decimal place.
        /// </summary>
        /// <param name="pUnitDensity">The p unit density.</param>
        /// <returns></returns>
        int getDensityDecimalPlace(EMDensityUnit pUnitDensity);

        /// <summary>
        /// 取得长度分类的小数点计数
        /// </summary>
        /// <param name="pUnitLength">指定长度单位</param>
        /// <returns></returns>
        int getLengthDecimalPlace(EMLengthUnit pUnitLength);

        /// <summary>
        /// 取得压力小数点分类计数
        /// </summary>
        /// <param name="pUnit">压力单位</param>
        /// <returns></returns>
        int getPressDecimalPlace(EMPressureUnit pUnit);

        /// <summary>
        /// 取得指定单位方式的小数点计数
        /// </summary>
        /// <param name="pUnitClass">指定单位方式</param>
        /// <returns></returns>
        int getUIDecimalPlace(EMUnitClass pUnitClass);

        /// <summary>
        /// Gets the UI format.
        /// </summary>
        /// <param name="pUnitClass">The p unit class.</param>
        /// <returns></returns>
        string getUIFormat(EMUnitClass pUnitClass);

        /// <summary>
        /// Gets the UI unit text.
        /// </summary>
        /// <param name="pUnit">The p unit.</param>
        /// <param name="pDefaultUnitText">The p default unit text.</param>
        /// <returns></returns>
        string getUIUnitText(EMUnitClass pUnit, string pDefaultUnitText = "");

        /// <summary>
        /// 从UI取得信息
        /// </summary>
        /// <param name="pUnitFormat">The p unit format.</param>
        /// <param name="pDefaultUnitText">The p default unit text.</param>
        /// <returns></returns>
        string getUIUnitText(string pUnitFormat, string pDefaultUnitText = "");

        /// <summary>
        /// 为默认值取得指定分类单位的数字形式
        /// </summary>
        /// <param name="pUnitClass">数字单位类别</param>
        /// <param name="pValue">要确认格式的数值</param>
        /// <returns></returns>
        decimal? roundNumberByDefaultUnitClass(EMUnitClass pUnitClass, decimal? pValue);

        /// <summary>
        /// Non-nullable overload of the default-unit rounding above; it always returns a value.
        /// </summary>
        decimal roundNumberByDefaultUnitClass(EMUnitClass pUnitClass, decimal pValue);
        /// <summary>
        /// 为界面显示值取得指定分类单位的数字形式
        /// </summary>
        /// <param name="pUnitClass">数字单位类别</param>
        /// <param name="pValue">要确认格式的数值</param>
        /// <returns></returns>
        decimal roundNumberByUIUnitClass(EMUnitClass pUnitClass, decimal pValue);

        /// <summary>
        /// Determines whether the <![CDATA[this unit equate default unit class]]>.
        /// </summary>
        /// <param name="pUnit">The p unit.</param>
        /// <returns></returns>
        bool UIEquateDefault(EMUnitClass pUnit);
    }
}
