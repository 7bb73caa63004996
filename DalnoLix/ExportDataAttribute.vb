' Attribute for fields and properties that describes how a value is exported: a display name, an
' export data type, whether it shows on a diagram, a maximum length, repeat settings and an OPC
' tag name. Two flag fields say which Modbus numeric types and which export protocols the member
' supports, both defaulting to every listed option. getModbusDataTypeBindList turns the supported
' flags into name and value pairs for binding, while the shared getAllModbusDataTypeBindList
' returns all six regardless. The getExportDataTypeName pair maps an export data type to a Chinese
' display label.
Imports Lorvinix.DBProxy

<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)> _
Public Class ExportDataAttribute
    Inherits Attribute

    Public mName As String
    Public mEMDataType As EMExportDataAttribute
    Public mShowDiagram As Boolean = False
    Public mMaxLength As Integer
    Public mRepeat As Boolean
    Public mRepeatIncrement As Integer
    Public mRepeatNumber As Integer
    Public mOPCTagName As String


    ''' <summary>
    ''' Combined with Or, so the six types act as bit flags; by default all are set, and
    ''' getModbusDataTypeBindList then returns the same six entries as getAllModbusDataTypeBindList.
    ''' </summary>
    Public mSupportModbusDataType As EMModubsDataType = EMModubsDataType.emInt16 Or EMModubsDataType.emInt32 Or EMModubsDataType.emUInt16 Or EMModubsDataType.emUInt32 Or EMModubsDataType.emSingle Or EMModubsDataType.emDouble

    Public mExportProtocolSupportType As EMExportProtocolType = EMExportProtocolType.emYS Or EMExportProtocolType.emSDY Or EMExportProtocolType.emDNY


    Public Sub New(ByVal pEnum As EMExportDataAttribute)
        mEMDataType = pEnum
    End Sub

    Public Sub New(ByVal pName As String, ByVal pEnum As EMExportDataAttribute)
        mName = pName
        mEMDataType = pEnum
    End Sub


    Public Sub New(ByVal pName As String, ByVal pEnum As EMExportDataAttribute, ByVal pShowDiagram As Boolean)
        mName = pName
        mEMDataType = pEnum
        mShowDiagram = pShowDiagram
    End Sub

    Public Function getModbusDataTypeBindList() As List(Of ValueObject)
        Dim lResult As New List(Of ValueObject)
        ' Each type is tested with And against the flags and kept when the result is above zero,
        ' always in this fixed order. Example: flags emInt16 Or emSingle give a list of Int16 then
        ' Single; flags of zero give an empty list.
        If (mSupportModbusDataType And EMModubsDataType.emInt16) > 0 Then
            lResult.Add(New ValueObject("Int16", EMModubsDataType.emInt16))
        End If

        If (mSupportModbusDataType And EMModubsDataType.emInt32) > 0 Then
            lResult.Add(New ValueObject("Int32", EMModubsDataType.emInt32))
        End If

        If (mSupportModbusDataType And EMModubsDataType.emUInt16) > 0 Then
            lResult.Add(New ValueObject("UInt16", EMModubsDataType.emUInt16))
        End If

        If (mSupportModbusDataType And EMModubsDataType.emUInt32) > 0 Then
            lResult.Add(New ValueObject("UInt32", EMModubsDataType.emUInt32))
        End If

        If (mSupportModbusDataType And EMModubsDataType.emSingle) > 0 Then
            lResult.Add(New ValueObject("Single", EMModubsDataType.emSingle))
        End If

        If (mSupportModbusDataType And EMModubsDataType.emDouble) > 0 Then
            lResult.Add(New ValueObject("Double", EMModubsDataType.emDouble))
        End If
        Return lResult

    End Function

    Public Shared Function getAllModbusDataTypeBindList() As List(Of ValueObject)
        Dim lResult As New List(Of ValueObject)
        lResult.Add(New ValueObject("Int16", EMModubsDataType.emInt16))
        lResult.Add(New ValueObject("Int32", EMModubsDataType.emInt32))
        lResult.Add(New ValueObject("UInt16", EMModubsDataType.emUInt16))
        lResult.Add(New ValueObject("UInt32", EMModubsDataType.emUInt32))
        lResult.Add(New ValueObject("Single", EMModubsDataType.emSingle))
        lResult.Add(New ValueObject("Double", EMModubsDataType.emDouble))
        Return lResult

    End Function
    Public Shared Function getExportDataTypeName(ByVal pEMType As EMExportDataAttribute) As String
        ' emNumber and emNumberCode share the label 数字 (number); any value not listed returns an
        ' empty string.
        Select Case pEMType
            Case EMExportDataAttribute.emString
                Return "字符串"
            Case EMExportDataAttribute.emBoolean
                Return "布尔"
            Case EMExportDataAttribute.emDateTime
                Return "日期时间"
            Case EMExportDataAttribute.emNumber, EMExportDataAttribute.emNumberCode
                Return "数字"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Same mapping applied to mEMDataType; a change to the shared version must be repeated here.
    ''' </summary>
    Public Function getExportDataTypeName() As String
        Select Case mEMDataType
            Case EMExportDataAttribute.emString
                Return "字符串"
            Case EMExportDataAttribute.emBoolean
                Return "布尔"
            Case EMExportDataAttribute.emDateTime
                Return "日期时间"
            Case EMExportDataAttribute.emNumber, EMExportDataAttribute.emNumberCode
                Return "数字"
            Case Else
                Return ""
        End Select
    End Function


End Class
