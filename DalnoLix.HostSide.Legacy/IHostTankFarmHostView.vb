''' <summary>Interface for mainform display</summary>
Public Interface IHostTankFarmHostView

    Function getTankDataList() As IList(Of ITankDataInfoHostView)
    Function getTankConfigList() As IList(Of ITankConfigInfoHostView)

    ''' <summary>
    ''' Each ITankInfoHostView inherits both the config and data views, so one item carries both
    ''' kinds of tank information.
    ''' </summary>
    Function getTankInfoList() As IList(Of ITankInfoHostView)
    Function getTankInfoByGID(ByVal pObjectGID As System.Guid) As ITankInfoHostView

End Interface
