''' <summary>
''' Three contracts: an agent exposing a named gauge value as an object or converted number, with an
''' array index and an object Guid; a soldier adding runThread; and a parser turning a raw object
''' into a success or failure result. The manual value receiver compiles only when CopyOutOfBuild is
''' defined.
''' </summary>
Public Interface IGaugeDataValueAgent
    Function getName() As String

    Function getValue() As Object
    Function getDecimalValue() As Decimal
    Function getDoubleValue() As Double
    Function getInt16Value() As Int16
    Function getIntValue() As Int32

    Function isArray() As Boolean

    Function getArrayIndex() As Int32

    Function getObjGID() As Guid
End Interface

Public Interface IThreadSoldier
    Inherits Lorvinix.ShareModule.ILifecycle.ISoldier
    Sub runThread()
End Interface

Public Interface IGaugeDataParse
    Function parseGaugeData(ByVal e As Object) As Lorvinix.ShareModule.SuccessFailResult
End Interface


' A copy of DalnoLix.ShareModule.IManualValueReceiver, which is built; this one stays out of the build.
#If CopyOutOfBuild Then
Public Interface IManualValueReceiver

	Function manualValueOpened(e As GaugeValueReceivedEventArgs) As Lorvinix.ShareModule.SuccessFailResult

	Function manualValueClosed(e As GaugeValueReceivedEventArgs) As Lorvinix.ShareModule.SuccessFailResult
End Interface
#End If
