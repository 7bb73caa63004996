''' <summary>
''' Represents one Enraf gauge that keeps a rotating queue of patrol commands and runs manual
''' commands through an EnrafMeasureManual task. startManualMeasuring validates the protocol and
''' state with checkMeasure, then creates the task, wires measureProgress and manualMeasureComplete
''' as its callbacks and starts it. manualMeasureComplete, reached directly or through stopMeasure,
''' disposes the task and clears the field. The _MeasureManual field is the shared state: while it
''' is set, mIsCommDirectly is True, getMeasureInfo reports a manual command and checkMeasure
''' refuses a new one.
''' </summary>
Public Class GaugeEnraf
    Inherits GaugeBase
    Public mPatrolCommands As Queue(Of PatrolCommandData)
    Public mStopAutoPatrol As Boolean = False
    Dim _LastSaveTime As Date = Date.Now
    Dim _MeasureManual As EnrafMeasureManual

    Public Function getNextPatrolCommand() As PatrolCommandData
        ' Requires mPatrolCommands to be assigned; Dispose sets it to Nothing.
        If mPatrolCommands.Count = 0 Then
            Return Nothing
        End If
        ' Rotates the queue for at most one full pass, moving each command from front to back
        ' before testing it, so the returned command ends at the back and the next call starts
        ' after it. Example: [A not runnable, B runnable, C] becomes [C, A, B] and B is returned;
        ' if none can run, the full pass restores the original order and Nothing is returned.
        For i As Integer = 0 To mPatrolCommands.Count - 1
            Dim lCommand As PatrolCommandData = mPatrolCommands.Dequeue
            mPatrolCommands.Enqueue(lCommand)
            If lCommand.mCanRun Then
                Return lCommand
            End If
        Next

        Return Nothing
    End Function

    Public ReadOnly Property mPatrolCommandsCount As Integer
        Get
            Return mPatrolCommands.Count
        End Get
    End Property

    Private Function haveCommand(ByVal pCommand As String) As Boolean
        For Each lCommand As PatrolCommandData In mPatrolCommands
            If lCommand.mCommand = pCommand Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Property mContextEnrafProtocol() As ProtocolEnraf
        Get
            Return mContextProtocol
        End Get
        Set(ByVal value As ProtocolEnraf)
            mContextProtocol = value
        End Set
    End Property

#Region "线程基础函数重载"
    Public Overrides Function init() As Boolean
        MyBase.init()


        Return True
    End Function
#End Region

    Public Overrides Function run() As Boolean

    End Function

    Public Overrides Sub runThread()
    End Sub

    Public Sub New(ByVal pGaugeAddress As Integer)
        MyBase.New(pGaugeAddress)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The manual command is halted and its end event raised before the patrol queue and
            ' the base resources are released.
            stopMeasure()
            If mPatrolCommands IsNot Nothing Then
                mPatrolCommands.Clear()
                mPatrolCommands = Nothing
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Maps an SPU error code to a descriptive message; unlisted codes return the number followed
    ''' by a hint to consult the manual, so the result is never empty.
    ''' </summary>
    Public Function getSPUErrorInfo(ByVal pErrorCode As Integer) As String
        Select Case pErrorCode
            Case 0
                Return "无错误"
            Case 2
                Return "RAM芯片出错"
            Case 3
                Return "EPROM校验错-须更换"
            Case 4
                Return "非法参数数目，检查XPU&SPU软件是否兼容"
            Case 24
                Return "CC范围错"
            Case 34
                Return "DA范围错"
            Case 44
                Return "DC范围错"
            Case 64
                Return "[DW]范围错"
            Case 74
                Return "[DV]范围错"
            Case 80
                Return "[EQ]马达位置语法错，用[AR]解决"
            Case 81
                Return "[EQ]语法错，用[AR]解决"
            Case 82
                Return "[EQ]马达场位置错，用[AR]解决"
            Case 407
                Return "马达被锁 或 压力传感器拉线断裂 或 压力传感器必须更换"
            Case 556
                Return "无法校准，检查马达限位开关设置"
            Case 601
                Return "压力传感器错误1，压力传感频率太低"
            Case 602
                Return "压力传感器错误2，压力传感频率太高"
            Case 605
                Return "无线张力，检查钢丝以及压力传感器与马达之间的拉线，确认马达未锁住，可试用RS指令重新初始化"
            Case 606
                Return "马达/参考编码器同步错，检查[WT]=EDE并同步编码器"
            Case 611
                Return "线张力太大，试试下面指令：W2=ENRAF2<enter>" & vbCrLf & "SM<enter>" & vbCrLf & "GD<enter>" & vbCrLf & _
                    "FR<enter>" & vbCrLf & "SO<enter>" & vbCrLf & "EX<enter>"
            Case 851
                Return "继电器1坏，没安装或无法工作"
            Case 852
                Return "继电器2坏，没安装或无法工作"
            Case Else
                Return pErrorCode & "错误码，请查相关手册"
        End Select
    End Function

    '检查数据测量
    Private Function checkMeasure() As String
        ' Returns an empty string when a manual command may start, otherwise the first refusal
        ' reason, checked in the order below.
        Dim lResult As String = String.Empty
        ' mIsCommDirectly is True while a manual command is held, and then the measurement
        ' is refused.
        If mIsCommDirectly Then
            lResult = "正在执行手工命令，不能进行此操作！"
            Return lResult
        End If

        If mContextProtocol Is Nothing OrElse Not TypeOf mContextProtocol Is ProtocolEnraf Then
            lResult = "当前仪表未配置通讯端口或端口未配置为Enraf液位计通讯协议，不能进行此操作！"
            Return lResult
        End If

        ' An empty string from tankIsActive allows the operation; any other text is returned with
        ' the refusal suffix appended.
        lResult = tankIsActive()
        If String.IsNullOrEmpty(lResult) = False Then
            lResult = lResult & "不能进行此操作！"
            Return lResult
        End If

        Return lResult


    End Function


    Public Sub measureProgress(ByVal pMessage As String, ByVal pBackground As Boolean)
        raiseEventMissionHandler(EnumGaugeMission.measureProgress, pMessage, EnumMessageStatus.success)
    End Sub

    Private Sub measureBusy(ByVal pMessage As String, ByVal pBackground As Boolean)
        raiseEventMissionHandler(EnumGaugeMission.measureHalt, pMessage, EnumMessageStatus.fail)
    End Sub

    ''' <summary>
    ''' 开始数据测量
    ''' </summary>
    ''' <param name="pBackground"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function startManualMeasuring(ByVal pManualCommand As String, ByVal pBackground As Boolean) As Boolean
        Dim lResultString As String
        If mContextEnrafProtocol Is Nothing Then
            Dim lMessage As String = "当前串口或协议类不存在，无法进行手工命令任务"
            ' In background mode no dialog is shown, and the False result is the only signal.
            If pBackground Then

            Else
                MsgBox(lMessage)
            End If
            Return False
        End If


        lResultString = checkMeasure()
        If String.IsNullOrEmpty(lResultString) Then
            ' Assigning _MeasureManual makes mIsCommDirectly True at once, so a further call is
            ' refused by checkMeasure until this task completes or is stopped.
            _MeasureManual = New EnrafMeasureManual
            _MeasureManual.mGauge = Me
            _MeasureManual.mProtocol = Me.mContextEnrafProtocol
            _MeasureManual.mBackground = pBackground


            If pBackground = False Then
                ' Only a foreground command makes this gauge the protocol's priority gauge.
                mContextProtocol.mPriorityGauge = Me

            End If


            raiseEventMissionHandler(EnumGaugeMission.manualCommandMeasureBegin, "开始执行手工命令" & pManualCommand, EnumMessageStatus.common)

            _MeasureManual.mCommand = pManualCommand
            _MeasureManual.run(AddressOf measureProgress, AddressOf manualMeasureComplete)

            Return True
        Else
            measureBusy(lResultString, pBackground)
            Return False
        End If
    End Function

    Public Sub manualMeasureComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EnumMessageStatus)
        Dim lBackground As Boolean = False
        ' The background flag is read before Dispose, and clearing the field makes mIsCommDirectly
        ' and getMeasureInfo report idle again; when the field is already Nothing, only the end
        ' event is raised.
        If _MeasureManual IsNot Nothing Then
            lBackground = _MeasureManual.mBackground
            _MeasureManual.Dispose()
            _MeasureManual = Nothing
        End If

        If String.IsNullOrEmpty(pMessage) Then
            ' A blank message is replaced by a success or failure text chosen from pResultStatus.
            pMessage = IIf(pResultStatus = EnumMessageStatus.success, "手工命令执行成功", "手工命令执行失败")
        End If
        raiseEventMissionHandler(EnumGaugeMission.manualCommandMeasureEnd, pMessage, pResultStatus, pValue)

    End Sub

#Region "tankIsActive"
    Public Function tankIsActive() As String
        Return String.Empty
    End Function
#End Region

    ''看数据测量是否在运行，不在运行则返回空白
    Public Overrides Function getMeasureInfo() As String
        If _MeasureManual IsNot Nothing Then
            Return "执行手工命令"
        Else
            Return ""
        End If

    End Function

    Public Sub stopMeasure()
        If _MeasureManual IsNot Nothing Then
            ' After halt, completion runs at once with a fail status and a user-stop message,
            ' which disposes the task and raises the end event; without a held manual command
            ' nothing happens.
            _MeasureManual.halt()
            manualMeasureComplete("用户停止手工命令任务", "", EnumMessageStatus.fail)
        End If

    End Sub

    Public Overrides ReadOnly Property mIsCommDirectly As Boolean
        Get
            If _MeasureManual IsNot Nothing Then
                Return True
            End If
            Return False
        End Get
    End Property

End Class
