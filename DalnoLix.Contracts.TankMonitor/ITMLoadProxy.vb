' Declares a single loader whose list items wrap EnumGaugeValueType values, with parameters
' controlling an added empty entry and its name.
Imports Lorvinix.Contracts.Share
''' <summary>
''' 有关罐监控的仓储加载接口.
''' </summary>
Public Interface ITMLoadProxy

    Function getVolumeTypeList(ByVal pAddEmpty As Boolean, ByVal pEmptyName As String) As List(Of IValueObject(Of EnumGaugeValueType))


End Interface
