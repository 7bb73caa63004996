''' <summary>
''' Base for communication adapters. It maps ISoldier's init and run onto the overridable init and
''' start, and ISuspendable onto the mSuspend flag. Incoming bytes go through receiveData, which
''' drops them when halted, suspended or without a callback. Otherwise it raises a global comm
''' message tagged backup or virtual, then calls the owner's callback asynchronously. Dispose halts
''' the adapter and drops the callback, so later data is ignored.
''' </summary>
Public MustInherit Class IOAdapterBase
    Implements ISoldier
    Implements ISuspendable
    Protected _RestartCount As Integer = 0
    Public mNoAnswerCount As Integer
    Protected mIsSlave As Boolean '是否是设备
    Public mNoAnswerCountLimited As Integer = 20
    ''' <summary>
    ''' The channel's comm config: DalnoLix's Config_Communication or the entity layer's (DalnoLix.Entity), which the
    ''' tank monitor (DalnoLix.TankMonitor) and the output module (DalnoLix.TankMonitorFacade) pass; both have the members read here.
    ''' </summary>
    Public mCommConfig As Object

#Region "IDisposable Support"
    ''' <summary>
    ''' Makes the cleanup in Dispose(Boolean) run once.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ''' <summary>
    ''' Each adapter reports its own link state.
    ''' </summary>
    Public MustOverride ReadOnly Property disConnected As Boolean

    ''' <summary>
    ''' The callers (DalnoLix.TankMonitor, DalnoLix.TankMonitorFacade) open an adapter with init then start, both returning a
    ''' SuccessFailResult; run is the same start for ISoldier.
    ''' </summary>
    Public Overridable Function start() As SuccessFailResult
        ' The base has nothing to open, so it reports that nothing was done.
        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' Reduces start's SuccessFailResult to the Boolean that ISoldier expects.
    ''' </summary>
    Public Function run() As Boolean Implements DalnoLix.ISoldier.run
        Return start().isTrue
    End Function

    ''' <summary>
    ''' Set by the owner when data comes in; with mNoAnswerCountLimitedSecond the owner tells a
    ''' silent link.
    ''' </summary>
    Public mReceiveTime As Date = Date.Now
    Public mNoAnswerCountLimitedSecond As Integer = 60
    Public Overridable ReadOnly Property portName As String
        Get
            ' mCommConfig is typed Object, so fName is bound late and resolved at run time on
            ' whichever config type was passed.
            If mCommConfig IsNot Nothing Then Return mCommConfig.fName
            Return String.Empty
        End Get
    End Property

    Public Overridable Function sendData(ByVal theData() As Byte, Optional ByVal pUserData As String = Nothing) As SuccessFailResult
        ' Adapters that cannot send keep this default and always report that nothing was sent.
        Return SuccessFailResult.mDoNothing
    End Function


    '重叠了 Dispose(disposing As Boolean)，以释放非托管资源。
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The first call sets mHalt, so receiveData drops further data, and clears the callback.
        If Not Me.disposedValue Then
            mHalt = True
            dReceiveData = Nothing
        End If
        Me.disposedValue = True
    End Sub

    '添加此代码是因为正确实现了可处置模式。
    Public Sub Dispose() Implements ISoldier.Dispose
        '不要更改此代码。请将清理代码放入上面的  Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#Region "输入缓冲区大小，输出缓冲区大小"
    Private _readBufferSize As Integer
    Private _writeBufferSize As Integer
    ''' <summary>
    ''' The base only stores these values, which start at 0; subclasses may override them.
    ''' </summary>
    Public Overridable Property readBufferSize() As Integer
        Get
            Return Me._readBufferSize
        End Get
        Set(ByVal value As Integer)
            Me._readBufferSize = value
        End Set
    End Property
    Public Overridable Property writeBufferSize() As Integer
        Get
            Return Me._writeBufferSize
        End Get
        Set(ByVal value As Integer)
            Me._writeBufferSize = value
        End Set
    End Property
    ''' <summary>
    ''' When a subclass overrides this or mIsBackup, receiveData tags its messages accordingly.
    ''' </summary>
    Public Overridable ReadOnly Property mIsVirtual As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property mIsBackup As Boolean
        Get
            Return False
        End Get
    End Property

#End Region
    Public Overridable Function init() As SuccessFailResult
        ' A missing showIOError setting falls back to "False". The result is kept in _showIOError,
        ' and init reports success either way.
        _showIOError = CBool(MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "showIOError", Boolean.FalseString))
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Private explicit implementation, so ISoldier.init reaches any overridden init through the
    ''' overridable call.
    ''' </summary>
    Private Function initSoldier() As Boolean Implements ISoldier.init
        Return init().isTrue
    End Function

    Private _mHalt As Boolean
    ''' <summary>
    ''' Once True, receiveData drops everything; Dispose sets it.
    ''' </summary>
    Public Property mHalt() As Boolean Implements ISoldier.mHalt
        Get
            Return _mHalt
        End Get
        Set(ByVal value As Boolean)
            _mHalt = value
        End Set
    End Property
#Region "收到数据回调调用方法"
    Protected dReceiveData As DGReceiveData
    Protected _showIOError As Boolean = False
    Protected Overridable Sub receiveData(ByVal pData() As Byte)
        If Not Me.mHalt Then
            ' A suspended adapter drops data silently, without raising the global message.
            If Me.mSuspend Then Exit Sub
            If dReceiveData IsNot Nothing Then
                Dim tType As String = ""
                ' Backup takes precedence when an adapter is both backup and virtual.
                If mIsBackup Then
                    tType = "备用"
                ElseIf mIsVirtual Then
                    tType = "虚拟"
                End If
                ' The global message goes out before the callback runs, so monitors see the bytes
                ' even if the callback fails.
                MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.receive, pData, Me.mCommConfig, tType)
                ' A local copy keeps the call valid if Dispose clears dReceiveData between the
                ' check and the call.
                Dim tCallback As DGReceiveData = dReceiveData
                ' BeginInvoke runs the callback on a pool thread, so the receiving thread is not
                ' blocked.
                If tCallback IsNot Nothing Then tCallback.BeginInvoke(pData, Nothing, Nothing)
            End If
        End If
    End Sub
#End Region
#Region "构造函数 析构函数"

    ''' <summary>
    ''' Without a config, portName is empty and global messages carry Nothing as the config.
    ''' </summary>
    Public Sub New(ByVal pReceiveDataCaller As DGReceiveData, ByVal pIsSlave As Boolean)
        dReceiveData = pReceiveDataCaller
        mIsSlave = pIsSlave
    End Sub

    Public Sub New(ByVal pCommConfig As Object, ByVal pReceiveDataCaller As DGReceiveData, ByVal pIsSlave As Boolean)
        Me.New(pReceiveDataCaller, pIsSlave)
        mCommConfig = pCommConfig
    End Sub
#End Region
#Region "暂停"
    Private _lock As New Object
    Private _mInitOK As Boolean
    Protected _Suspend As Boolean = False
    Public Property mInitOK() As Boolean Implements ISoldier.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(ByVal value As Boolean)
            _mInitOK = value
        End Set
    End Property

    ''' <summary>
    ''' Only clears the flag. No value is assigned, so the result is always False; suspend behaves
    ''' the same.
    ''' </summary>
    Public Function comeback() As Boolean Implements ISuspendable.comeback
        Me.mSuspend = False
    End Function

    ''' <summary>The callers' name for mSuspend.</summary>
    Public ReadOnly Property isPause As Boolean
        Get
            Return Me.mSuspend
        End Get
    End Property

    ''' <summary>
    ''' Unlike mHalt, this stop is reversible through comeback.
    ''' </summary>
    Public Property mSuspend() As Boolean Implements ISuspendable.mSuspend
        Get
            Return Me._Suspend
        End Get
        Set(ByVal value As Boolean)
            Me._Suspend = value
        End Set
    End Property
    Public Function suspend() As Boolean Implements ISuspendable.suspend
        mSuspend = True
    End Function


#End Region

End Class
