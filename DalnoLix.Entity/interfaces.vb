' Declares IGaugeDataReceiver, through which gauge readings arrive as GaugeValueReceivedEventArgs.
' Measured and manually entered values use separate methods, and each method reports success or
' failure.
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104
' Copies of ISystemTimer, IGlobalProperty and IUnitManager of DalnoLix.Contracts.Base, which are built; these stay out of the build.
#If CopyOutOfBuild Then
Public Interface ISystemTimer
    Sub bindOverMinuteEvents(ByVal pEvent As EventHandler)
    Sub unbindOverMinuteEvents(ByVal pEvent As EventHandler)
End Interface

Public Interface IGlobalProperty
    Function getStringPropertyByName(ByVal pName As String) As String
    Function getBooleanPropertyByName(ByVal pName As String) As Boolean
End Interface

Public Interface IUnitManager
    ''' <summary>
    ''' The optional defaults (False and -1) are compiled into each calling assembly, so changing
    ''' them here does not reach existing callers until those callers are rebuilt.
    ''' </summary>
    Function formatByUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Nullable(Of Double), _
                               Optional ByVal pShowUnit As Boolean = False, Optional ByVal pTempDecimalPlace As Integer = -1) As String  '是否显示单位
End Interface

#End If
Public Interface IGaugeDataReceiver
    Function receiveValue(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult
    Function receiveManualValue(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult
End Interface
