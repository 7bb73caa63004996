' Builds label/value lists for serial-port and process-priority settings, so that a ComboBox can
' show text and hand back the matching enum or number. Every get method appends to the one shared
' m_enumList and returns that same list. A caller wanting a single category therefore needs a
' fresh instance or a call to clear() first. The Shared get...Text functions map a setting back to
' a label without touching the list.
Imports System.IO.Ports
Imports System.Windows.Forms

Public Class EnumProvider
    ''' <summary>
    ''' One list backs every get method, and items pile up across calls: getDataBitsList called
    ''' after getStopBitsList returns five entries, not two.
    ''' </summary>
    Protected m_enumList As Generic.List(Of ValueObject) = New Generic.List(Of ValueObject)
    Public Sub clear()
        m_enumList.Clear()
    End Sub
    Public Sub add( ByVal text1 As String, ByVal value1 As Object)
        m_enumList.Add(New ValueObject(text1, value1))
    End Sub

    Public Function getCommPriorityList() As Generic.List(Of ValueObject)
        add("普通级", System.Diagnostics.ProcessPriorityClass.Normal)
        add("优先级", System.Diagnostics.ProcessPriorityClass.AboveNormal)
        add("高优先级", System.Diagnostics.ProcessPriorityClass.High)
        add("实时级", System.Diagnostics.ProcessPriorityClass.RealTime)
        Return m_enumList
    End Function

    Public Sub bindCommPriority(ByVal _cmb As ComboBox)
        ' These member names must match property names on ValueObject. They are set before
        ' DataSource so the binding uses them as soon as the list is attached.
        _cmb.DisplayMember = "text"
        _cmb.ValueMember = "theValue"
        _cmb.DataSource = getCommPriorityList()
    End Sub

    Public Function getBaudRateList() As Generic.List(Of ValueObject)
        ' The text is the digit string and the value is the Integer, so a bound ComboBox's
        ' SelectedValue is numeric.
        add("300", 300)
        add("600", 600)
        add("1200", 1200)
        add("2400", 2400)
        add("4800", 4800)
        add("9600", 9600)
        add("19200", 19200)
        add("38400", 38400)
        add("56000", 56000)
        add("115200", 115200)
        Return m_enumList
    End Function

    Public Function getParityList() As Generic.List(Of ValueObject)
        add("无校验", Parity.None)
        add("校验位为1 Mark", Parity.Mark)
        add("偶校验为0 Space", Parity.Space)
        add("偶校验 Even", Parity.Even)
        add("奇校验 Odd", Parity.Odd)
        Return m_enumList
    End Function
    Public Shared Function getParityText(ByVal parityValue As Parity) As String
        Select Case parityValue
            Case Parity.None
                Return "无校验"
            Case Parity.Mark
                Return "校验位为1"
            Case Parity.Space
                Return "偶校验为0"
            Case Parity.Even
                Return "偶校验"
            Case Parity.Odd
                Return "奇校验"
        End Select
        ' Reached for any Parity value outside the five cases above.
        Return "未知类型"
    End Function

    Public Function getDataBitsList() As Generic.List(Of ValueObject)
        add("7位数据位", 7)
        add("8位数据位", 8)
        Return m_enumList
    End Function

    Public Function getStopBitsList() As Generic.List(Of ValueObject)
        add("1位", StopBits.One)
        add("1.5位", StopBits.OnePointFive)
        add("2位", StopBits.Two)
        Return m_enumList
    End Function
    Public Shared Function getStopBitsText(ByVal theValue As StopBits) As String
        Select Case theValue
            ' StopBits.None has a label here even though getStopBitsList does not offer it.
            Case StopBits.None
                Return "无停止位"
            Case StopBits.One
                Return "1位"
            Case StopBits.OnePointFive
                Return "1.5位"
            Case StopBits.Two
                Return "2位"
        End Select
        Return "未知类型"
    End Function

    Public Function getHandShakeTypeList() As Generic.List(Of ValueObject)
        add("无", Handshake.None)
        add("Xon/Xoff", Handshake.XOnXOff)
        add("RTS", Handshake.RequestToSend)
        add("RTS And Xon/Xoff", Handshake.RequestToSendXOnXOff)
        Return m_enumList
    End Function
    Public Shared Function getHandShakeTypeText(ByVal theValue As Handshake) As String
        Select Case theValue
            Case Handshake.None
                Return "无"
            Case Handshake.XOnXOff
                Return "Xon/Xoff"
            Case Handshake.RequestToSend
                Return "RTS"
            Case Handshake.RequestToSendXOnXOff
                Return "RTS And Xon/Xoff"
        End Select
        Return "未知类型"
    End Function
    Public Function getActiveComList() As Generic.List(Of ValueObject)
        ' Each port name found on the machine serves as both label and value. With no ports,
        ' nothing is added and the list keeps whatever it already held.
        Dim _str As String() = IO.Ports.SerialPort.GetPortNames()
        For Each _a As String In _str
            add(_a, _a)
        Next
        Return m_enumList
    End Function
End Class
