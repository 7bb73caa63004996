' Defines the shared delegates and enums for gauge measurement work, plus an abstract gauge base
' that ties one device address to a protocol object. Subclasses supply run, runThread,
' getMeasureInfo and mIsCommDirectly. The base supplies init, which clears the halt flag and marks
' initialization done, and two raise helpers that wrap their arguments in event-args objects and
' fire eMissionExecute or eValueReceived with the gauge as sender. Through IProtocolRequest,
' protocol code reads the address, a per-gauge reader-writer lock and a pending-command packet
' slot. Dispose only sets the halt flag, which subclasses can read back through mHalt.
Imports DALNOLIX.GaugeDebug
Namespace Global.DALNOLIX
    Namespace GaugeDebug

#Region "delegate"

        ''' <summary>
        ''' Callback shape for handing over a block of raw received bytes.
        ''' </summary>
        Public Delegate Sub DGReceiveData(ByVal pData As Byte())


        ''' <summary>
        ''' 进度委托
        ''' </summary>
        ''' <param name="pBackground">是否连续进度</param>
        Public Delegate Sub MissionProgressCaller(ByVal pMessage As String, ByVal pBackground As Boolean)

        ''' <summary>
        ''' pValue is typed Object, so the receiver must know from the mission which type to cast
        ''' the result to.
        ''' </summary>
        Public Delegate Sub MissionCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EnumMessageStatus)


#End Region 'delegate

#Region "Enum"

        ''' <summary>
        ''' measureProgress is fixed at 1 and the rest count up by one in declaration order, so
        ''' waterMeasureBegin is 2 and waterMeasureEnd is 3. Inserting a member shifts every later
        ''' value, which matters wherever these numbers are stored or compared. Starting at 1 also
        ''' means a default zero value matches no member.
        ''' </summary>
        Public Enum EnumGaugeMission
            measureProgress = 1

            ''' <summary>
            ''' 开始测量液位，并返回液位值
            ''' </summary>
            waterMeasureBegin

            ''' <summary>
            ''' 测量液位结束
            ''' </summary>
            waterMeasureEnd

            ''' <summary>
            ''' 开始提取错误代码
            ''' </summary>
            getErrorCodeBegin
            ''' <summary>
            ''' 测量错误代码结束
            ''' </summary>
            getErrorCodeEnd

            ''' <summary>
            ''' 开始密度测量，并返回密度值
            ''' </summary>
            densityMeasureBegin
            ''' <summary>
            ''' 测量密度结束
            ''' </summary>
            densityMeasureEnd

            ''' <summary>
            ''' 温度测量开始
            ''' </summary>
            temMeasureBegin
            ''' <summary>
            ''' Closing half of the temperature Begin/End pair; each measurement kind below follows
            ''' the same Begin then End pattern.
            ''' </summary>
            temMeasureEnd


            ''' <summary>
            ''' 平均温度测量开始
            ''' </summary>
            avgTemMeasureBegin
            avgTemMeasureEnd

            ''' <summary>
            ''' 手动方法开始，多用于盘库读测量值(不准确的读数，如密度，温度等)
            ''' </summary>
            manualCommandMeasureBegin
            manualCommandMeasureEnd


            ''' <summary>
            ''' The pressure pair has no summary, but it sits in the same sequence, so
            ''' pressMeasureBegin is 12 and pressMeasureEnd is 13.
            ''' </summary>
            pressMeasureBegin
            pressMeasureEnd

            ''' <summary>
            ''' 停止闸流管测量任务，又变成待机模式，30秒监听一次
            ''' </summary>
            measureHalt
        End Enum

        ''' <summary>
        ''' 仪表需要测量的类型，液位，密度，温度等，多用于进度条 
        ''' </summary>
        Public Enum EnumGaugeValueType
            ''' <summary>
            ''' Values run consecutively from level = 1, so R0 is 5, D0 is 15, U0 is 26, V0 is 42,
            ''' EE is 76, dobberLevel is 77 and measureDensity is 78.
            ''' </summary>
            level = 1
            waterLevel
            temperature
            servoDensity '伺服密度
            R0
            R1
            R2
            R3
            R4
            R5
            R6
            R7
            R8
            R9
            D0
            D1
            D2
            D3
            D4
            D5
            D6
            D7
            D8
            D9
            TP
            U0
            U1
            U2
            U3
            U4
            U5
            U6
            U7
            U8
            U9
            UA
            UB
            UC
            UD
            UE
            UF
            V0
            V1
            V2
            V3
            V4
            V5
            V6
            V7
            V8
            V9
            VA
            VB
            VC
            VD
            VE
            VF
            MO
            MK
            MI
            ES
            P1
            P2
            P3
            QQ
            DQ
            SC
            AP
            AG
            EP
            I1
            I2
            I3
            EM
            EH
            EE
            dobberLevel
            measureDensity
            ''' <summary>
            ''' The explicit 80 skips 79. Adding two members before this line would produce a second
            ''' member with value 80, which Visual Basic accepts without complaint.
            ''' </summary>
            _3A = 80
            ''' <summary>
            ''' The explicit 90 restarts the count, so vcf is 91, tgsv is 98, flow is 101 and obsTem
            ''' is 105.
            ''' </summary>
            refDensity = 90
            vcf
            gtov
            hyCorrectionVol
            tov
            waterVolume
            gov
            gsv
            tgsv
            ''' <summary>
            ''' 容积可利用
            ''' </summary>
            avaiableRoom
            ''' <summary>
            ''' 未提取产品数量
            ''' </summary>
            avaiableProduct
            ''' <summary>
            ''' 流速
            ''' </summary>
            flow
            massInAir
            totalMass
            ''' <summary>
            ''' 206 TAA 的第二个密度
            ''' </summary>
            obsDensity
            ''' <summary>
            ''' 206的温度 
            ''' </summary>
            obsTem
        End Enum
        ''' <summary>
        ''' Values are distinct powers of two, so statuses can be combined with Or and tested with
        ''' And; for example, alarm Or hasError gives 6. No Flags attribute is applied.
        ''' </summary>
        Public Enum EnumMessageStatus
            common = 1
            alarm = 2
            hasError = 4
            success = 8
            fail = 16
        End Enum
        ''' <summary>
        ''' none is 1 rather than 0, so an unassigned field of this type is not none.
        ''' </summary>
        Public Enum EnumTemMeasureType
            none = 1
            singleTem = 2
            multiTem = 3
        End Enum

        ''' <summary>
        ''' The protocol values are also powers of two (1, 2, 4, 8), which keeps them combinable as
        ''' bit flags.
        ''' </summary>
        Public Enum EnumProtocolType
            enraf_GPU = 1 '自动测量类型，伺服测量
            modbus_RTU = 2
            gpu_UDP = 4
            modbus_TCP = 8

        End Enum

        Public Enum EnumGaugeClass
            enrafLeidaGauge = 1
            enrafServoGauge = 2
            modbusGauge = 3
        End Enum

        ''' <summary>
        ''' normal through alarmLL are 1 to 5 in order.
        ''' </summary>
        Public Enum EMGaugeStatus
            ''' <summary>
            ''' 对应Error_code：no_error
            ''' </summary>
            normal = 1
            ''' <summary>
            ''' 对应Error_code：alarm_H
            ''' </summary>
            alarmH

            ''' <summary>
            ''' 对应Error_code：alarm_HH
            ''' </summary>
            alarmHH

            ''' <summary>
            ''' alarm_L
            ''' </summary>
            alarmL
            ''' <summary>
            ''' alarm_LL
            ''' </summary>
            alarmLL

            ''' <summary>
            ''' alarmFault is 6, disconnect 7 and other 8; these three carry no error-code mapping.
            ''' </summary>
            alarmFault

            disconnect

            other

        End Enum

        ''' <summary>
        ''' Each numeric value equals the digit in its name, so the value can stand in for the
        ''' pressure channel number.
        ''' </summary>
        Public Enum EnumPressMeasureType
            ''' <summary>
            ''' 实际压力1
            ''' </summary>
            P1 = 1
            ''' <summary>
            ''' 实际压力2
            ''' </summary>
            P2 = 2
            ''' <summary>
            ''' 实际压力3
            ''' </summary>
            P3 = 3
        End Enum

        ''' <summary>
        ''' SERVO, HIMS and HTG are 2, 4 and 8, not the reply codes noted in their summaries, so
        ''' mapping a reply to a member needs an explicit lookup.
        ''' </summary>
        Public Enum EnumDensityMeasureType
            ''' <summary>
            ''' 对应返回消息中的 “38”
            ''' </summary>
            SERVO = 2
            ''' <summary>
            ''' 对应返回消息中的 “31”
            ''' </summary>
            HIMS = 4
            ''' <summary>
            ''' 对应返回消息中的 “37”
            ''' </summary>
            HTG = 8
        End Enum

#End Region 'Enum

#Region "delegate"
        ''' <summary>
        ''' These handlers take a GaugeBase sender rather than Object, so subscribers get the gauge
        ''' without a cast.
        ''' </summary>
        Public Delegate Sub GaugeValueStatusChangedEventHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueStatusChangedEventArgs)

        Public Delegate Sub GaugeMissionEventHandler(ByVal sender As GaugeBase, ByVal e As GaugeMissionEventArgs)

        Public Delegate Sub GaugeValueReceivedEventHandler(ByVal sender As GaugeBase, ByVal e As GaugeValueReceivedEventArgs)
        Public Delegate Sub GaugeStatusChangedEventHandler(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
#End Region 'delegate


        ''' <summary>
        ''' 仪表基类：一个地址上的仪表，属于一个通讯协议(mContextProtocol)，用事件报告任务和收到的数据。
        ''' </summary>
        Public MustInherit Class GaugeBase
            Implements IThreadSoldier, IProtocolRequest

            ''' <summary>
            ''' Public field that the constructor leaves Nothing, so it has to be assigned from
            ''' outside before any protocol use.
            ''' </summary>
            Public mContextProtocol As ProtocolBase
            Private _Address As Integer
            Private _Halt As Boolean
            Private _InitOK As Boolean
            ''' <summary>
            ''' One lock per gauge, created with the instance and exposed through IProtocolRequest
            ''' alongside mWaitCommandQueue.
            ''' </summary>
            Private _RWLockWaitCommand As New System.Threading.ReaderWriterLock

            Public Event eMissionExecute As GaugeMissionEventHandler
            Public Event eValueReceived As GaugeValueReceivedEventHandler

            ''' <summary>
            ''' Only the address is stored; the halt and initialization flags stay False until init
            ''' runs.
            ''' </summary>
            Public Sub New(ByVal pGaugeAddress As Integer)
                _Address = pGaugeAddress
            End Sub

            Public MustOverride Function run() As Boolean Implements ISoldier.run
            Public MustOverride Sub runThread() Implements IThreadSoldier.runThread
            Public MustOverride Function getMeasureInfo() As String
            Public MustOverride ReadOnly Property mIsCommDirectly() As Boolean

            ''' <summary>
            ''' Clears halt so a halted or disposed gauge can be started again. _InitOK is private
            ''' and set only here, so an override must call MyBase.init for mInitOK to report True.
            ''' </summary>
            Public Overridable Function init() As Boolean Implements ISoldier.init
                _Halt = False
                _InitOK = True
                Return True
            End Function

            ''' <summary>
            ''' With no subscribers, RaiseEvent does nothing. Subscribed handlers run synchronously
            ''' on the calling thread, so a slow handler delays the caller.
            ''' </summary>
            Public Sub raiseEventMissionHandler(ByVal pMission As EnumGaugeMission, ByVal pMessage As String, ByVal pStatus As EnumMessageStatus, Optional ByVal pUserData As Object = Nothing)
                RaiseEvent eMissionExecute(Me, New GaugeMissionEventArgs(pMission, pMessage, pStatus, pUserData))
            End Sub

            Public Sub raiseEventValueReceivedHandler(ByVal pValueType As EnumGaugeValueType, ByVal pValue As Object)
                RaiseEvent eValueReceived(Me, New GaugeValueReceivedEventArgs(pValueType, pValue))
            End Sub

            Public ReadOnly Property mAddress() As Integer Implements IProtocolRequest.mAddress
                Get
                    Return _Address
                End Get
            End Property

            Public ReadOnly Property mRWLockWaitCommand() As System.Threading.ReaderWriterLock Implements IProtocolRequest.mRWLockWaitCommand
                Get
                    Return _RWLockWaitCommand
                End Get
            End Property

            ''' <summary>
            ''' Auto-implemented property that starts as Nothing.
            ''' </summary>
            Public Property mWaitCommandQueue() As PacketProtocolBase Implements IProtocolRequest.mWaitCommandQueue

            ''' <summary>
            ''' The setter can clear halt again after Dispose has set it.
            ''' </summary>
            Public Property mHalt() As Boolean Implements ISoldier.mHalt
                Get
                    Return _Halt
                End Get
                Set(ByVal value As Boolean)
                    _Halt = value
                End Set
            End Property

            ''' <summary>
            ''' Nothing in this class resets it to False once init has run.
            ''' </summary>
            Public ReadOnly Property mInitOK() As Boolean Implements ISoldier.mInitOK
                Get
                    Return _InitOK
                End Get
            End Property

            ''' <summary>
            ''' The disposing argument is ignored and only the halt flag changes; subclasses that
            ''' hold resources must override this and call the base.
            ''' </summary>
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                _Halt = True
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub
        End Class

    End Namespace
End Namespace
