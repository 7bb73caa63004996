' Defines two JSON-serialized holders: a buffer of decimal values stamped with a time, and the
' per-field settings of level, compensation, null marker, bounds and remark. Opt-in serialization
' means only members marked JsonProperty are written or read.
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.DataEntity

<JsonObject(MemberSerialization.OptIn)>
Public Class ETReceiverBuffer
    <JsonProperty>
    Public mValueList As Queue(Of Decimal)
    ''' <summary>
    ''' Set to local time when the object is constructed.
    ''' </summary>
    <JsonProperty>
    Public mUpdateTime As DateTime = DateTime.Now

    Public Sub New()
        ' Created here so a new buffer starts with an empty queue rather than Nothing.
        mValueList = New Queue(Of Decimal)
    End Sub

End Class
<JsonObject(MemberSerialization.OptIn)>
Public Class ETReceiverBufferConfig
    ''' <summary>
    ''' 字段名称
    ''' </summary>
    <JsonProperty>
    Public mFieldName As String

    ''' <summary>
    ''' 缓冲器级别
    ''' </summary>
    <JsonProperty>
    Public mBufferLevel As Integer

    ''' <summary>
    ''' 补偿值
    ''' </summary>
    <JsonProperty>
    Public mCompensateValue As Decimal


    ''' <summary>
    ''' 空值
    ''' </summary>
    <JsonProperty>
    Public mNullValue As Decimal?

    ''' <summary>
    ''' 最小值    
    ''' </summary>
    <JsonProperty>
    Public mMinValue As Decimal?

    ''' <summary>
    ''' 最大值       
    ''' </summary>
    <JsonProperty>
    Public mMaxValue As Decimal?

    ''' <summary>
    ''' 备注        
    ''' </summary>
    <JsonProperty>
    Public mRemark As String
End Class
