' Gives display text for enum values and builds text/value lists that Windows Forms list controls
' bind to. Enum text is read by reflection from an SRDescriptionAttribute on the enum member, or
' taken from EnumHelper or resource strings. The instance list builders clear and refill the
' shared m_enumList and return that same object. The shared builders and binders create a new list
' on every call. Format and GetFormat let an instance act as a provider for String.Format, so a
' format such as "{0:EnumTankType}" prints an enum's description.
Imports System.Reflection
Imports System.Windows.Forms
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports Lorvinix.ShareModule

''' <summary>
''' Works in two ways. Shared members need no instance. Instance members share one list, so each
''' call on an instance rebuilds the list that callers of the previous call still hold.
''' </summary>
Public Class EnumProvider
    Implements ICustomFormatter
    Implements IFormatProvider

    ''' <summary>
    ''' The list returned by most instance builders. It is created in the constructor and is cleared
    ''' at the start of each builder.
    ''' </summary>
    Protected m_enumList As List(Of ValueObject)

    ''' <summary>
    ''' Text is chosen in this order. Nothing gives String.Empty. A member with an
    ''' SRDescriptionAttribute gives its Description. A member without the attribute, or an
    ''' attribute read that throws, gives the enum's ToString(). When no field is found, the result
    ''' is "".
    ''' </summary>
    Public Shared Function getValueDescription(ByVal pEnumValue As [Enum]) As String
        If pEnumValue Is Nothing Then
            Return String.Empty
        Else
            Dim lType As Type = pEnumValue.GetType()
            ' An alias shares its member's value and GetEnumName may name it: the member that carries
            ' the description is taken first.
            Dim lFieldInfo As FieldInfo = If(lType.GetFields().FirstOrDefault(Function(f) f.IsStatic AndAlso f.GetValue(Nothing).Equals(pEnumValue) AndAlso f.IsDefined(GetType(SRDescriptionAttribute), True)), lType.GetField(lType.GetEnumName(pEnumValue)))
            ' Reaching this branch means neither lookup produced a FieldInfo.
            If Not lFieldInfo Is Nothing Then
                ' The Try only protects the attribute read. The field lookup above runs outside
                ' it.
                Try
                    Dim lSRDescriptionAttribute As SRDescriptionAttribute = CType(Attribute.GetCustomAttribute(lFieldInfo, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
                    If Not lSRDescriptionAttribute Is Nothing Then
                        Return lSRDescriptionAttribute.Description
                    Else
                        Return pEnumValue.ToString()
                    End If
                Catch ex As Exception
                    Return pEnumValue.ToString()
                End Try
            Else
                Return ""
            End If
        End If
    End Function

    ''' <summary>
    ''' The generic form of the method above adds two guards. A T that is not an enum returns
    ''' String.Empty, and so does a value that is not a declared member. For example, a cast 99, or
    ''' an OR of flags that no single member equals, returns String.Empty before GetEnumName is ever
    ''' called. Past the guards, the lookup and fallbacks match the Enum overload.
    ''' </summary>
    Public Shared Function getValueDescription(Of T)(ByVal pEnumValue As T) As String
        Dim lType As Type = GetType(T)
        If Not lType.IsEnum Then
            Return String.Empty
        Else
            ' IsEnumDefined receives a value of the enum type T itself, so it compares against the
            ' declared members.
            If pEnumValue Is Nothing OrElse Not lType.IsEnumDefined(pEnumValue) Then
                Return String.Empty
            Else
                Dim lFieldInfo As FieldInfo = If(lType.GetFields().FirstOrDefault(Function(f) f.IsStatic AndAlso f.GetValue(Nothing).Equals(pEnumValue) AndAlso f.IsDefined(GetType(SRDescriptionAttribute), True)), lType.GetField(lType.GetEnumName(pEnumValue)))
                If Not lFieldInfo Is Nothing Then
                    Try
                        Dim lSRDescriptionAttribute As SRDescriptionAttribute = CType(Attribute.GetCustomAttribute(lFieldInfo, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
                        If Not lSRDescriptionAttribute Is Nothing Then
                            Return lSRDescriptionAttribute.Description
                        Else
                            Return pEnumValue.ToString()
                        End If
                    Catch ex As Exception
                        Return pEnumValue.ToString()
                    End Try
                Else
                    Return ""
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds one ValueObject per member that carries an SRDescriptionAttribute, with the
    ''' description as text and the boxed enum value as value. Members without the attribute are
    ''' left out, so an enum with no described members gives an empty list. The order follows
    ''' reflection's field order, and nothing here sorts the entries by value.
    ''' </summary>
    Public Shared Function getValueDescriptionList(pEnumType As Type) As List(Of ValueObject)
        ' The exception message is formatted from the type's full name and a fixed code string.
        If Not pEnumType.IsEnum Then Throw New TypeLoadException(String.Format(My.Resources.rParameterNotEnumTypeWithCodeFmt, pEnumType.FullName, "{BD0D7132-19D8-4464-850F-FA86017EF955}"))
        Dim lResult As New List(Of ValueObject)
        Dim lFields = pEnumType.GetFields()
        For Each field In lFields
            ' The instance field that holds an enum's value has no SRDescriptionAttribute, so it
            ' is skipped here with the undescribed members.
            Dim lSRDescriptionAttribute As SRDescriptionAttribute = CType(Attribute.GetCustomAttribute(field, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
            If lSRDescriptionAttribute IsNot Nothing Then
                ' For a static field, the object passed to GetValue is ignored, so passing the
                ' Type still returns the member's value.
                Dim value = field.GetValue(pEnumType)
                lResult.Add(New ValueObject(lSRDescriptionAttribute.Description, value))
            End If
        Next
        Return lResult
    End Function

    ''' <summary>
    ''' The typed form of the list above. It throws TypeLoadException when T is not an enum, and
    ''' otherwise returns ValueObject(Of T) entries with the value unboxed to T.
    ''' </summary>
    Public Shared Function getValueDescriptionList(Of T)() As List(Of ValueObject(Of T))
        Dim lType As Type = GetType(T)
        If Not lType.IsEnum Then
            Throw New TypeLoadException(lType.FullName & My.Resources.rsNotEnumType)
        End If
        Dim lRet As New List(Of ValueObject(Of T))
        Dim lFieldInfoList() As FieldInfo = lType.GetFields()
        For Each item As FieldInfo In lFieldInfoList
            Dim lSRDescriptionAttribute As SRDescriptionAttribute = CType(Attribute.GetCustomAttribute(item, GetType(SRDescriptionAttribute), True), SRDescriptionAttribute)
            If Not lSRDescriptionAttribute Is Nothing Then
                lRet.Add(New ValueObject(Of T)(lSRDescriptionAttribute.Description, CType(item.GetValue(lType), T)))
            End If
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Fills the combo with the described members of T and returns the list in a success result. A
    ''' Nothing combo returns a failure result and touches nothing. A T that is not an enum throws
    ''' from getValueDescriptionList before the combo is changed.
    ''' </summary>
    Public Shared Function bindEMList(Of T)(ByVal pCombox As ComboBox, Optional ByVal pAddDefault As String = "") As SuccessFailResult(Of List(Of ValueObject(Of T)))
        If pCombox Is Nothing Then
            Return SuccessFailResult(Of List(Of ValueObject(Of T))).createFailResult(My.Resources.rsComboxCannotEmpty)
        Else
            Dim lLst As List(Of ValueObject(Of T)) = getValueDescriptionList(Of T)()
            ' The default entry goes last, with Nothing as its value. For an enum T, that value is
            ' the enum's zero value.
            If Not String.IsNullOrEmpty(pAddDefault) Then
                lLst.Add(New ValueObject(Of T)(pAddDefault, Nothing))
            End If
            ' The member names are set before DataSource, so the control binds once with display
            ' and value properties already in place.
            pCombox.DisplayMember = "mText"
            pCombox.ValueMember = "mValue"
            pCombox.DataSource = lLst
            ' Selection depends on the default entry. With no default, the first described member
            ' is selected. With a default, the appended default entry at Count - 1 is selected.
            ' For example, three described members plus a default give four items, and index 3 is
            ' selected.
            If Not lLst Is Nothing AndAlso lLst.Count > 0 Then
                If String.IsNullOrEmpty(pAddDefault) Then
                    pCombox.SelectedIndex = 0
                Else
                    pCombox.SelectedIndex = lLst.Count - 1
                End If
            End If
            Return SuccessFailResult(Of List(Of ValueObject(Of T))).createSuccessResult(lLst)
        End If
    End Function

    ''' <summary>
    ''' 绑定modbus功能，只列出读寄存器的选项
    ''' </summary>
    ''' <param name="pCombox"></param>
    ''' <remarks></remarks>
    Public Shared Sub bindModbusFunctionForRead(pCombox As ComboBox)
        ' Always exactly the four read functions, in the order 0X, 1X, 3X, 4X. The list is never
        ' empty, so setting SelectedIndex to 0 below cannot fail.
        Dim lFunctionList As New List(Of ValueObject(Of EMModbusFunction))
        lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead0X, ""), EMModbusFunction.rRead0X))
        lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead1X, ""), EMModbusFunction.rRead1X))
        lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead3X, ""), EMModbusFunction.rRead3X))
        lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead4X, ""), EMModbusFunction.rRead4X))
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        pCombox.DataSource = lFunctionList
        pCombox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 绑定模式。
    ''' </summary>
    ''' <param name="pCombox">绑定combox</param>
    ''' <param name="pModbusFunctions">所选功能</param>
    ''' <remarks></remarks>
    Public Shared Sub bindModbusFunction(pCombox As ComboBox, ParamArray pModbusFunctions() As EMModbusFunction)
        ' The entry order is fixed by these checks, not by the argument order. Duplicate arguments
        ' still give one entry, and functions other than the four read ones are ignored. For
        ' example, passing (rRead4X, rRead0X, rRead4X) lists 0X then 4X.
        Dim lFunctionList As New List(Of ValueObject(Of EMModbusFunction))
        If pModbusFunctions.Contains(EMModbusFunction.rRead0X) Then
            lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead0X, ""), EMModbusFunction.rRead0X))
        End If
        If pModbusFunctions.Contains(EMModbusFunction.rRead1X) Then
            lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead1X, ""), EMModbusFunction.rRead1X))
        End If
        If pModbusFunctions.Contains(EMModbusFunction.rRead3X) Then
            lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead3X, ""), EMModbusFunction.rRead3X))
        End If
        If pModbusFunctions.Contains(EMModbusFunction.rRead4X) Then
            lFunctionList.Add(New ValueObject(Of EMModbusFunction)(EnumHelper.getLanguageDescription(EMModbusFunction.rRead4X, ""), EMModbusFunction.rRead4X))
        End If
        pCombox.DisplayMember = "mText"
        pCombox.ValueMember = "mValue"
        pCombox.DataSource = lFunctionList
        ' With no matching functions the combo has no items, and setting SelectedIndex to 0 would
        ' throw. That case leaves the selection alone.
        If pCombox.Items.Count > 0 Then
            pCombox.SelectedIndex = 0
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        m_enumList = New List(Of ValueObject)
    End Sub

    ''' <summary>
    ''' Clears the shared list in place. Any list earlier returned by this instance is emptied as
    ''' well.
    ''' </summary>
    Public Sub clear()
        m_enumList.Clear()
    End Sub

    Public Sub add(ByVal text1 As String, ByVal value1 As Object)
        m_enumList.Add(New ValueObject(text1, value1))
    End Sub

    ''' <summary>
    ''' Adds to the caller's list instead of m_enumList. A Nothing list is silently ignored.
    ''' getProductClass builds its result this way, so it leaves m_enumList untouched.
    ''' </summary>
    Public Sub add(ByVal text1 As String, ByVal value1 As Object, ByVal pList As List(Of ValueObject))
        If Not pList Is Nothing Then
            pList.Add(New ValueObject(text1, value1))
        End If
    End Sub
    ''' <summary>
    ''' 设置报警配置的类型
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getTankAlertTypeList() As List(Of ValueObject)
        ' Five alert types in a fixed order. The two stratification types that
        ' getTankAlertTypeListByRight can offer are not included here.
        Me.clear()
        Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.高, ""), Contracts.Base.V1.EnumAlertTypeV1.高)
        Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.高高, ""), Contracts.Base.V1.EnumAlertTypeV1.高高)
        Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.低, ""), Contracts.Base.V1.EnumAlertTypeV1.低)
        Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.低低, ""), Contracts.Base.V1.EnumAlertTypeV1.低低)
        Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.变化, ""), Contracts.Base.V1.EnumAlertTypeV1.变化)
        Return m_enumList
    End Function

    ''' <summary>
    ''' Offers up to seven alert types in a fixed order. A type is kept only if it passes two
    ''' checks: pAlertField is Nothing or its mAlertType shares bits with the type, and pUserRight
    ''' grants that type's purview key. For example, mAlertType = 高 Or 低 limits the candidates to 高
    ''' and 低, and a user who holds only the .L right gets just 低. pUserRight is called
    ''' unconditionally, so it must not be Nothing.
    ''' </summary>
    Public Function getTankAlertTypeListByRight(pUserRight As IRightManager, Optional pAlertField As ATAlertFieldAttribute = Nothing) As List(Of ValueObject)
        Me.clear()
        ' mAlertType is tested as a bit set. A nonzero AND means this alert type is among those
        ' the field allows.
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.高) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.H") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.高, ""), Contracts.Base.V1.EnumAlertTypeV1.高)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.高高) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.HH") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.高高, ""), Contracts.Base.V1.EnumAlertTypeV1.高高)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.低) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.L") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.低, ""), Contracts.Base.V1.EnumAlertTypeV1.低)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.低低) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.LL") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.低低, ""), Contracts.Base.V1.EnumAlertTypeV1.低低)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.变化) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.Change") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.变化, ""), Contracts.Base.V1.EnumAlertTypeV1.变化)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.密度分层) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.DensityStratification") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.密度分层, ""), Contracts.Base.V1.EnumAlertTypeV1.密度分层)
            End If
        End If
        If pAlertField Is Nothing OrElse (pAlertField.mAlertType And Contracts.Base.V1.EnumAlertTypeV1.温度分层) > 0 Then
            If pUserRight.checkPurview("DalnoLix.TankMonitor.Base.AlertConfig.TemperatureStratification") Then
                Me.add(EnumHelper.getLanguageDescription(Contracts.Base.V1.EnumAlertTypeV1.温度分层, ""), Contracts.Base.V1.EnumAlertTypeV1.温度分层)
            End If
        End If
        Return m_enumList
    End Function

    Public Shared Function getTankAlertTypeText(pEnum As Contracts.Base.V1.EnumAlertTypeV1) As String
        Return EnumHelper.getLanguageDescription(pEnum, "")
    End Function

    ''' <summary>
    '''     获取储罐类型清单
    ''' </summary>
    Public Function getTankTypeList() As List(Of ValueObject)
        ' Each text comes from the member's SRDescriptionAttribute through the generic
        ' getValueDescription. That call returns String.Empty for a value that is not declared in
        ' EnumTankType.
        Me.clear()
        Me.add(getValueDescription(Of EnumTankType)(EnumTankType.fuDingTank), EnumTankType.fuDingTank)
        Me.add(getValueDescription(Of EnumTankType)(EnumTankType.gondDingTank), EnumTankType.gondDingTank)
        Me.add(getValueDescription(Of EnumTankType)(EnumTankType.ballTank), EnumTankType.ballTank)
        Me.add(getValueDescription(Of EnumTankType)(EnumTankType.woTank), EnumTankType.woTank)
        Return m_enumList
    End Function

    Public Shared Function getTankTypeText(pEnum As EnumTankType) As String
        Return getValueDescription(Of EnumTankType)(pEnum)
    End Function

    Public Function getCommPriorityList() As List(Of ValueObject)
        Me.clear()
        ' The values are System.Diagnostics.ProcessPriorityClass members. The text comes from
        ' resources, not from the enum.
        Me.add(My.Resources.rsOrdinaryGrade, ProcessPriorityClass.Normal)
        Me.add(My.Resources.rsPriorityGrade, ProcessPriorityClass.AboveNormal)
        Me.add(My.Resources.rsHighPriority, ProcessPriorityClass.High)
        Me.add(My.Resources.rsRealtimeGrade, ProcessPriorityClass.RealTime)
        Return m_enumList
    End Function

    ''' <summary>
    ''' Refills this instance's shared list and binds the combo to it. A later builder call on the
    ''' same instance changes the combo's data source.
    ''' </summary>
    Public Sub bindCommPriority(_cmb As ComboBox)
        _cmb.DisplayMember = "text"
        _cmb.ValueMember = "theValue"
        _cmb.DataSource = getCommPriorityList()
    End Sub

    ''' <summary>
    ''' The text is the rate written out, and the value is the same rate as a boxed Integer. For
    ''' example, "9600" pairs with 9600.
    ''' </summary>
    Public Function getBaudRateList() As List(Of ValueObject)
        Me.clear()
        Me.add("300", 300)
        Me.add("600", 600)
        Me.add("1200", 1200)
        Me.add("2400", 2400)
        Me.add("4800", 4800)
        Me.add("9600", 9600)
        Me.add("19200", 19200)
        Me.add("38400", 38400)
        Me.add("56000", 56000)
        Me.add("57600", 57600)
        Me.add("115200", 115200)
        Me.add("128000", 128000)
        Me.add("256000", 256000)
        Return m_enumList
    End Function

    ''' <summary>
    ''' The entries follow this order, not the Parity enum's numeric order. getParityText maps each
    ''' value back to the same resource string.
    ''' </summary>
    Public Function getParityList() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsParityNoCheck, System.IO.Ports.Parity.None)
        Me.add(My.Resources.rsParityMark, System.IO.Ports.Parity.Mark)
        Me.add(My.Resources.rsParitySpace, System.IO.Ports.Parity.Space)
        Me.add(My.Resources.rsParityEven, System.IO.Ports.Parity.Even)
        Me.add(My.Resources.rsParityOdd, System.IO.Ports.Parity.Odd)
        Return m_enumList
    End Function

    Public Shared Function getParityText(ByVal parityValue As System.IO.Ports.Parity) As String
        ' Parity can hold an integer outside its named members through a cast, and such a value
        ' falls to the unknown text.
        Select Case parityValue
            Case System.IO.Ports.Parity.None
                Return My.Resources.rsParityNoCheck
            Case System.IO.Ports.Parity.Mark
                Return My.Resources.rsParityMark
            Case System.IO.Ports.Parity.Space
                Return My.Resources.rsParitySpace
            Case System.IO.Ports.Parity.Even
                Return My.Resources.rsParityEven
            Case System.IO.Ports.Parity.Odd
                Return My.Resources.rsParityOdd
            Case Else
                Return My.Resources.rsUnknow
        End Select
    End Function

    ''' <summary>
    ''' Only 7 and 8 data bits are offered. The values are plain Integers, not an enum.
    ''' </summary>
    Public Function getDataBitsList() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsBit7, 7)
        Me.add(My.Resources.rsBit8, 8)
        Return m_enumList
    End Function

    ''' <summary>
    ''' The text for each value matches what getStopBitsText returns, so a list entry and a stored
    ''' setting show the same words.
    ''' </summary>
    Public Function getStopBitsList() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsStopBitNone, System.IO.Ports.StopBits.None)
        Me.add(My.Resources.rsStopBitOne, System.IO.Ports.StopBits.One)
        Me.add(My.Resources.rsStopBitOnePointFive, System.IO.Ports.StopBits.OnePointFive)
        Me.add(My.Resources.rsStopBitTwo, System.IO.Ports.StopBits.Two)
        Return m_enumList
    End Function

    Public Shared Function getStopBitsText(ByVal theValue As System.IO.Ports.StopBits) As String
        Select Case theValue
            Case System.IO.Ports.StopBits.None
                Return My.Resources.rsStopBitNone
            Case System.IO.Ports.StopBits.One
                Return My.Resources.rsStopBitOne
            Case System.IO.Ports.StopBits.OnePointFive
                Return My.Resources.rsStopBitOnePointFive
            Case System.IO.Ports.StopBits.Two
                Return My.Resources.rsStopBitTwo
            Case Else
                Return My.Resources.rsUnknow
        End Select
    End Function

    ''' <summary>
    ''' Three entries use fixed English text. Only the none option is localized, and
    ''' getHandShakeTypeText returns the same strings.
    ''' </summary>
    Public Function getHandShakeTypeList() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsNone, System.IO.Ports.Handshake.None)
        Me.add("Xon/Xoff", System.IO.Ports.Handshake.XOnXOff)
        Me.add("RTS", System.IO.Ports.Handshake.RequestToSend)
        Me.add("RTS And Xon/Xoff", System.IO.Ports.Handshake.RequestToSendXOnXOff)
        Return m_enumList
    End Function

    Public Shared Function getHandShakeTypeText(theValue As System.IO.Ports.Handshake) As String
        Select Case theValue
            Case System.IO.Ports.Handshake.None
                Return My.Resources.rsNone
            Case System.IO.Ports.Handshake.XOnXOff
                Return "Xon/Xoff"
            Case System.IO.Ports.Handshake.RequestToSend
                Return "RTS"
            Case System.IO.Ports.Handshake.RequestToSendXOnXOff
                Return "RTS And Xon/Xoff"
            Case Else
                Return My.Resources.rsUnknow
        End Select
    End Function

    ''' <summary>
    ''' Lists the serial port names present when the call runs, with each name as both text and
    ''' value. With no ports, the shared list comes back empty.
    ''' </summary>
    Public Function getActiveComList() As List(Of ValueObject)
        Me.clear()
        Dim lCom() As String = System.IO.Ports.SerialPort.GetPortNames
        For Each ch As String In lCom
            Me.add(ch, ch)
        Next
        Return m_enumList
    End Function

    ''' <summary>
    ''' A new list is built on each call, independent of any instance. It holds four statuses in
    ''' processing, pause, complete, cancel order.
    ''' </summary>
    Public Shared Function getState() As List(Of ValueObject(Of StatusEnum))
        Return New List(Of ValueObject(Of StatusEnum)) From {
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.处理中, ""), StatusEnum.处理中),
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.暂停, ""), StatusEnum.暂停),
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.完成, ""), StatusEnum.完成),
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.取消, ""), StatusEnum.取消)
        }
    End Function

    ''' <summary>
    ''' The two statuses offered for base data. The texts come from the same EnumHelper lookup as
    ''' getStateText.
    ''' </summary>
    Public Shared Function getBaseState() As List(Of ValueObject(Of StatusEnum))
        Return New List(Of ValueObject(Of StatusEnum)) From {
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.处理中, ""), StatusEnum.处理中),
            New ValueObject(Of StatusEnum)(EnumHelper.getLanguageDescription(StatusEnum.无效, ""), StatusEnum.无效)
        }
    End Function

    Public Shared Function getStateText(e1 As StatusEnum) As String
        Return EnumHelper.getLanguageDescription(e1, "")
    End Function

    ''' <summary>
    ''' Maps a status to alert wording from resources. Any status not listed, such as 无效, gets the
    ''' "other" text.
    ''' </summary>
    Public Shared Function getAlertStateText(e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.暂停
                Return My.Resources.rsPause
            Case StatusEnum.处理中
                Return My.Resources.rsProcessing
            Case StatusEnum.完成
                Return My.Resources.rsCompleteB
            Case StatusEnum.取消
                Return My.Resources.rsCancellation
            Case Else
                Return My.Resources.rsOther
        End Select
    End Function

    ''' <summary>
    ''' For base data, 处理中 reads as normal and 无效 as invalid. Any other status gets the "other"
    ''' text.
    ''' </summary>
    Public Shared Function getBaseDataStateText(e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.无效
                Return My.Resources.rsInvalid
            Case StatusEnum.处理中
                Return My.Resources.rsNormal
            Case Else
                Return My.Resources.rsOther
        End Select
    End Function

    ''' <summary>
    ''' For instruments, 无效 reads as disconnected and 处理中 as connected. 完成 and 取消 read as ended and
    ''' cancelled.
    ''' </summary>
    Public Shared Function getInstrumentsStateText(e1 As StatusEnum) As String
        Select Case e1
            Case StatusEnum.无效
                Return My.Resources.rsDisconnected
            Case StatusEnum.处理中
                Return My.Resources.rsConnected
            Case StatusEnum.完成
                Return My.Resources.rsEnd
            Case StatusEnum.取消
                Return My.Resources.rsCancellation
            Case Else
                Return My.Resources.rsOther
        End Select
    End Function

    Public Function getConveyanceType() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsCar, ConveyanceType.car)
        Me.add(My.Resources.rsShip, ConveyanceType.ship)
        Return m_enumList
    End Function

    ''' <summary>
    ''' The full list of five extension modules, in a fixed order, refilled into the shared list.
    ''' </summary>
    Public Function getExtendModual() As List(Of ValueObject)
        Me.clear()
        Me.add(My.Resources.rsESSManager, ExtendModuleEnum.ESSManager)
        Me.add(My.Resources.rsDeliveryMonitor, ExtendModuleEnum.DeliveryMonitor)
        Me.add(My.Resources.rsTankMonitorFacade, ExtendModuleEnum.TankMonitorFacade)
        Me.add(My.Resources.rsLNGTankMonitor, ExtendModuleEnum.LNGTankMonitor)
        Me.add(My.Resources.rsTankMonitor, ExtendModuleEnum.TankMonitor)
        Return m_enumList
    End Function

    ''' <summary>
    ''' A server gets all five modules. Any other host gets three, without DeliveryMonitor and
    ''' TankMonitorFacade.
    ''' </summary>
    Public Function getExtendModual(pLocalIsServer As Boolean) As List(Of ValueObject)
        If pLocalIsServer Then
            Return getExtendModual()
        Else
            Me.clear()
            Me.add(My.Resources.rsESSManager, ExtendModuleEnum.ESSManager)
            Me.add(My.Resources.rsLNGTankMonitor, ExtendModuleEnum.LNGTankMonitor)
            Me.add(My.Resources.rsTankMonitor, ExtendModuleEnum.TankMonitor)
            Return m_enumList
        End If
    End Function


    ''' <summary>
    ''' Builds a new list each call through the three-argument add, so m_enumList is not touched.
    ''' With pAddAll, the "all" entry comes first with EnumProductClass.none as its value. The three
    ''' classes always follow in the same order.
    ''' </summary>
    Public Function getProductClass(Optional pAddAll As Boolean = False) As List(Of ValueObject)
        Dim lList As New List(Of ValueObject)
        If pAddAll Then
            Me.add(My.Resources.rsAll, EnumProductClass.none, lList)
        End If
        Me.add(EnumProvider.getValueDescription(Of EnumProductClass)(EnumProductClass.crude_oil), EnumProductClass.crude_oil, lList)
        Me.add(EnumProvider.getValueDescription(Of EnumProductClass)(EnumProductClass.refined_oil), EnumProductClass.refined_oil, lList)
        Me.add(EnumProvider.getValueDescription(Of EnumProductClass)(EnumProductClass.petrochemical), EnumProductClass.petrochemical, lList)
        Return lList
    End Function

    ''' <summary>
    ''' The same three classes as getProductClass, as bare values with no text and no none entry.
    ''' </summary>
    Public Shared Function getProductClassList() As List(Of EnumProductClass)
        Return New List(Of EnumProductClass) From {
            EnumProductClass.crude_oil,
             EnumProductClass.refined_oil,
             EnumProductClass.petrochemical
        }
    End Function

    Public Shared Function getProductClassString(type1 As EnumProductClass) As String
        Return EnumProvider.getValueDescription(Of EnumProductClass)(type1)
    End Function

    ''' <summary>
    ''' Always five entries, with the third chosen by pHaveLTD. For example, True gives main,
    ''' second, ltd, alarm, shellTemperature, and False puts third in place of ltd.
    ''' </summary>
    Public Shared Function getGaugeDutyList(pHaveLTD As Boolean) As List(Of ValueObject(Of EMGaugeDuty))
        Dim lLst As New List(Of ValueObject(Of EMGaugeDuty))
        lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.main), EMGaugeDuty.main))
        lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.second), EMGaugeDuty.second))
        If pHaveLTD Then
            lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.ltd), EMGaugeDuty.ltd))
        Else
            lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.third), EMGaugeDuty.third))
        End If
        lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.alarm), EMGaugeDuty.alarm))
        lLst.Add(New ValueObject(Of EMGaugeDuty)(EnumProvider.getValueDescription(Of EMGaugeDuty)(EMGaugeDuty.shellTemperature), EMGaugeDuty.shellTemperature))
        Return lLst
    End Function

    Public Shared Function getGaugeDutyName(pGaugeDuty As EMGaugeDuty) As String
        Return EnumProvider.getValueDescription(Of EMGaugeDuty)(pGaugeDuty)
    End Function

    ''' <summary>
    ''' ListControl covers both ComboBox and ListBox. A Nothing control is ignored, and the list is
    ''' built fresh on each call.
    ''' </summary>
    Public Shared Sub bindGaugeDuty(pList As ListControl, pHaveLTD As Boolean)
        If pList IsNot Nothing Then
            pList.DisplayMember = "mText"
            pList.ValueMember = "mValue"
            pList.DataSource = getGaugeDutyList(pHaveLTD)
        End If
    End Sub

    ''' <summary>
    ''' Called by String.Format for each placeholder once GetFormat has returned this instance. With
    ''' no format string, the argument is formatted normally. A named format is looked up as an enum
    ''' type and the argument is shown as that member's description. If no type is found, the format
    ''' string goes to the argument's own formatting.
    ''' </summary>
    Public Function Format(ByVal format1 As String, ByVal arg As Object, ByVal formatProvider As System.IFormatProvider) As String Implements System.ICustomFormatter.Format
        If String.IsNullOrEmpty(format1) Then
            ' The IFormattable test runs before the null test. TypeOf on Nothing is False, so a
            ' null argument still reaches String.Empty.
            If TypeOf arg Is IFormattable Then
                Return CType(arg, IFormattable).ToString(format1, formatProvider)
            ElseIf arg Is Nothing Then
                Return String.Empty
            Else
                Return arg.ToString()
            End If
        End If
        If arg Is Nothing Then Return String.Empty
        '解决:本地化类改动后，导致界面卡死的问题
        If StringComparer.InvariantCultureIgnoreCase.Equals(format1, "EnumProductClass") Then
            ' Enum.Parse accepts either a member name, matched here without regard to case, or a
            ' numeric string. Both forms of CStr(arg) therefore convert back to EnumProductClass.
            Return EnumProvider.getProductClassString(CType(System.Enum.Parse(GetType(EnumProductClass), CStr(arg), True), EnumProductClass))
        Else
            ' The type name is looked up without regard to case, first as "DalnoLix." plus the format
            ' in this assembly. For example, "EnumTankType" looks for DalnoLix.EnumTankType.
            Dim lEnumType As Type = System.Reflection.Assembly.GetExecutingAssembly.GetType("DalnoLix." & format1, False, True)
            If lEnumType Is Nothing Then
                ' The second lookup uses the assembly of an enum argument, else that of the method
                ' that called Format directly (through String.Format that is the framework's own),
                ' prefixed with that assembly's simple name.
                Dim lCallingAssembly As System.Reflection.Assembly = If(TypeOf arg Is [Enum], arg.GetType.Assembly, System.Reflection.Assembly.GetCallingAssembly())
                lEnumType = lCallingAssembly.GetType(lCallingAssembly.GetName.Name & "." & format1, False, True)
            End If
            ' Neither assembly defines an enum of that name, so the format string is treated as an
            ' ordinary format such as "N2".
            If lEnumType Is Nothing Then 'not found
                If TypeOf arg Is IFormattable Then
                    Return CType(arg, IFormattable).ToString(format1, formatProvider)
                Else
                    Return arg.ToString()
                End If
            Else
                ' This parse matches member names with case, unlike the product class branch. A
                ' string that is neither a member name nor a number throws, and the exception
                ' comes out of the String.Format call.
                Return getValueDescription(CType(System.Enum.Parse(lEnumType, CStr(arg)), [Enum]))
            End If
        End If
    End Function

    ''' <summary>
    ''' Only a request for ICustomFormatter returns this instance, which sends every placeholder
    ''' through Format. Requests for number or date format info get Nothing, so the current
    ''' culture's defaults apply.
    ''' </summary>
    Public Function GetFormat(ByVal formatType As System.Type) As Object Implements System.IFormatProvider.GetFormat
        If formatType Is GetType(ICustomFormatter) Then
            Return Me
        End If
        Return Nothing
    End Function
End Class
