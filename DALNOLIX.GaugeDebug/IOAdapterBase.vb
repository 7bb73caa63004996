''' <summary>
''' 通讯适配器基类：子类打开端口、发送数据，收到的数据经 receiveData 交给协议的回调。
''' </summary>
Public MustInherit Class IOAdapterBase
    Implements ICaptain

    Public mCommConfig As Config_CIU
    ''' <summary>
    ''' Set only by the constructor and cleared by Dispose, after which receiveData has nowhere to
    ''' deliver.
    ''' </summary>
    Protected dReceiveData As DGReceiveData
    Protected _Halt As Boolean = False
    ''' <summary>
    ''' Set by suspend and cleared by comeback; while set, receiveData drops incoming data.
    ''' </summary>
    Protected _Suspend As Boolean = False
    Protected _showIOError As Boolean = False
    Protected _RestartCount As Integer = 0
    Public mNoAnswerCount As Integer
    ''' <summary>
    ''' Becomes True in init and is not reset here, so mInitOK stays True after Dispose.
    ''' </summary>
    Private _InitOK As Boolean

    Public Sub New(ByVal pReceiveDataCaller As DGReceiveData)
        dReceiveData = pReceiveDataCaller
    End Sub

    Public MustOverride ReadOnly Property disConnected() As Boolean
    Public MustOverride ReadOnly Property portName() As String
    Public MustOverride Property readBufferSize() As Integer
    Public MustOverride Property writeBufferSize() As Integer
    Public MustOverride Sub sendData(ByVal theData() As Byte)
    Public MustOverride Function run() As Boolean Implements ISoldier.run
    Public MustOverride Sub disposeForRestart() Implements ICaptain.disposeForRestart

    Public Overridable ReadOnly Property mIsBackup() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property mIsVirtual() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Clearing _Halt lets an adapter halted through mHalt deliver data again after another init.
    ''' </summary>
    Public Overridable Function init() As Boolean Implements ISoldier.init
        _Halt = False
        _InitOK = True
        Return True
    End Function

    ''' <summary>
    ''' 收到的数据按到达顺序交给回调；停止或暂停时丢弃。
    ''' </summary>
    Protected Overridable Sub receiveData(ByVal pData() As Byte)
        If _Halt OrElse _Suspend Then Exit Sub
        ' Copying the delegate first means a Dispose on another thread that clears dReceiveData
        ' between the check and the call cannot leave a Nothing to invoke.
        Dim tCallback As DGReceiveData = dReceiveData
        If tCallback IsNot Nothing Then tCallback(pData)
    End Sub

    Public Overridable Sub restart() Implements ICaptain.restart
        ' Each call counts one attempt before the subclass teardown and rerun, and run's result is
        ' not checked.
        _RestartCount += 1
        disposeForRestart()
        run()
    End Sub

    Public Function suspend() As Boolean Implements ICaptain.suspend
        _Suspend = True
        Return True
    End Function

    Public Function comeback() As Boolean Implements ICaptain.comeback
        _Suspend = False
        Return True
    End Function

    Public Property mHalt() As Boolean Implements ISoldier.mHalt
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

    Public ReadOnly Property mInitOK() As Boolean Implements ISoldier.mInitOK
        Get
            Return _InitOK
        End Get
    End Property

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' _Halt goes first so data still arriving is dropped by receiveData before the callback is
        ' released.
        _Halt = True
        dReceiveData = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
