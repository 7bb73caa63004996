Imports Lorvinix.Device.Gauge.Contract
Imports Lorvinix.Device.Gauge.Contract.V1
Imports Lorvinix.ShareModule

''' <summary>
''' evey call the server for export need a classic for agent
''' the same property name ara not allowed. fXXX
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ExportDataAttribute
    Inherits Attribute

    ''' <summary>
    ''' Stays Nothing when only the enum constructor is used.
    ''' </summary>
    Public mText As String
    Public mEMDataType As EMExportDataAttribute

    ''' <summary>
    ''' Only the four-argument constructor turns this on.
    ''' </summary>
    Public mShowDiagram As Boolean = False

    Public mMaxLength As Integer
    Public mRepeat As Boolean
    Public mRepeatIncrement As Integer

    ''' <summary>
    ''' to fix EX10007 tow one some values.
    ''' </summary>
    Public mRepeatNumber As Integer
    Public mOPCTagName As String
    ''' <summary>
    ''' this settings work for exportData Vs diagram
    ''' </summary>
    Public mSupportModbusDataType As Contracts.Base.EMModbusDataType = contracts.base.EMModbusDataType.UInt16 Or Contracts.Base.EMModbusDataType.Int32 Or contracts.base.EMModbusDataType.Float
    ''' <summary>
    ''' By default both OPC and Modbus export are allowed.
    ''' </summary>
    Public mExportProtocolSupportType As EMExportProtocolType = EMExportProtocolType.opc Or EMExportProtocolType.Modbus

    Public Sub New(pEnum As EMExportDataAttribute)
        mEMDataType = pEnum
    End Sub

    Public Sub New(pText As String, pEnum As EMExportDataAttribute)
        setText(pText)
        mEMDataType = pEnum
    End Sub

    ''' <summary>
    ''' Looks up the text in pRSType instead of RSTankGaugeEntity.
    ''' </summary>
    Public Sub New(pText As String, pEnum As EMExportDataAttribute, pRSType As Type)
        setText(pText, pRSType)
        mEMDataType = pEnum
    End Sub

    Public Sub New(pText As String, pEnum As EMExportDataAttribute, pShowDiagram As Boolean)
        setText(pText)
        mEMDataType = pEnum
        mShowDiagram = pShowDiagram
    End Sub

    ''' <summary>
    ''' The resource result must be a SuccessFailResult(Of String), or DirectCast throws.
    ''' </summary>
    Private Sub setText(pText As String)
        mText = DirectCast(ResourceHelper.replaceByRS(GetType(RSTankGaugeEntity), pText, Nothing), SuccessFailResult(Of String)).mValue
    End Sub
    Private Sub setText(pText As String, pRSType As Type)
        mText = DirectCast(ResourceHelper.replaceByRS(pRSType, pText, Nothing), SuccessFailResult(Of String)).mValue
    End Sub

    ''' <summary>
    ''' Same text as the instance method, for callers that only hold the enum value.
    ''' </summary>
    Public Shared Function getExportDataTypeName(pEMType As EMExportDataAttribute) As String
        Return pEMType.getValueDescription
    End Function

    ''' <summary>
    ''' I need get the attribute info in run time. so, I need a non-static method to do this jobs
    ''' </summary>
    Public Function getExportDataTypeName() As String
        Return mEMDataType.getValueDescription
    End Function
End Class
