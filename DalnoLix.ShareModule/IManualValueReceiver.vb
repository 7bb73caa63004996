' Takes a manual gauge reading when it opens and when it closes, each call returning a
' SuccessFailResult.
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
''' <summary>
''' 手动测量数据处理
''' </summary>
Public Interface IManualValueReceiver

    Function manualValueOpened(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult

    Function manualValueClosed(ByVal e As GaugeValueReceivedEventArgs) As SuccessFailResult

End Interface
