' Loads the communication configurations from the database, builds protocol objects from them, and
' routes per-connection requests to those objects by the configuration GUID. init must run before
' start, because start reads the configuration list and the protocol dictionary that init fills.
' On a server instance, init creates and initialises a protocol for each eligible configuration;
' on a client, it only resolves protocol extensions, so the dictionary stays empty. Dispose sets
' the halt flag, disposes each protocol and releases both collections, and mHalt pushes its value
' down to every protocol.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DalnoLix.HostView
Imports Lorvinix.DBProxy.DBArmor

Public Class TankProtocolManager
    Implements IDisposable


    ''' <summary>
    ''' Keyed by the configuration's mGID and filled only by createProtocol, so on a client every
    ''' GUID lookup below finds nothing.
    ''' </summary>
    Public mProtocolList As Dictionary(Of Guid, TankProtocolBase)
    Public mCommunicationList As DBList(Of DalnoLix.Entity.Config_Communication)

    Private WithEvents _GlobalEvent As GlobalEvent
    Private disposedValue As Boolean = False   ' 检测冗余的调用

    Protected _Halt As Boolean
    Private _mInitOK As Boolean

#Region "初始化"
    ''' <summary>
    ''' The dictionary and event source are assigned before loading, so they already exist when
    ''' loading fails and init returns early.
    ''' </summary>
    Public Function init() As Lorvinix.ShareModule.SuccessFailResult
        mProtocolList = New Dictionary(Of Guid, TankProtocolBase)
        _GlobalEvent = MyHub.mBase.mGlobalEvent

        Try
            loadComm()
        Catch ex As IOException
            Dim result = Lorvinix.ShareModule.SuccessFailResult.createFailResult("导入通讯配置数据时出现错误" & ex.Message)
            MsgBox(result.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return result
        Catch ex As Exception
            Dim result = Lorvinix.ShareModule.SuccessFailResult.createFailResult("导入通讯配置数据时出现错误" & ex.Message)
            MyHub.mBase.mDebugLog.writerError("TankProtocolManager.init", ex)
            MsgBox(result.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            mInitOK = False
            Return result
        End Try
        ' When the system configuration is not OK, no protocol is created, yet init still sets
        ' mInitOK and returns success.
        If MyHub.mBase.mGlobalProperty.mSystemConfigOK Then
            If MyHub.mBase.mLocalIsServer Then
                For Each mComm In mCommunicationList
                    ' Serial configurations with an empty extend string are skipped. Assistant
                    ' configurations are skipped only after their extension has been resolved, so
                    ' their extension is still read.
                    If mComm.fMediaType = Entity.EMMediaType.Serial AndAlso String.IsNullOrEmpty(mComm.fInnerExtendString) Then Continue For
                    Dim mProExResult = TankProtocolFactory.getProtocolExtend(mComm)
                    If mProExResult.mResult <> Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then Continue For
                    If mComm.fIsAssistant Then Continue For
                    createProtocol(mComm)
                Next
            Else
                ' A client only resolves extensions, and their results are ignored, so one
                ' unreadable port does not stop the others.
                For Each mComm In mCommunicationList
                    If mComm.fMediaType = Entity.EMMediaType.Serial AndAlso String.IsNullOrEmpty(mComm.fInnerExtendString) Then Continue For
                    TankProtocolFactory.getProtocolExtend(mComm)
                    ' 即使读取串口失败 也不阻止
                Next
            End If
        End If
        mInitOK = True
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function
#End Region

#Region "启动"
    Public Function start() As Lorvinix.ShareModule.SuccessFailResult
        ' An empty configuration list returns failure, while a client instance returns success
        ' without starting anything.
        If mCommunicationList.Count = 0 Then Return Lorvinix.ShareModule.SuccessFailResult.mFailResult

        If MyHub.mBase.mLocalIsServer Then

            For Each mPro In mProtocolList.Values
                ' A protocol that throws on start shows a message, and the loop goes on to start
                ' the rest.
                Try
                    mPro.start()
                Catch ex As Exception
                    MsgBox(mPro.mPortName & "通讯无法启动:" & ex.Message, MsgBoxStyle.OkOnly, Application.ProductName)
                End Try
            Next
        End If
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function
#End Region

#Region "通讯管理-对外接口"
    ''' <summary>
    ''' There is no Return statement, so in Visual Basic this always yields False. An unknown GUID
    ''' is ignored.
    ''' </summary>
    Public Function useActualComm(ByVal pCommGID As Guid) As Boolean
        '此接口用于客户端使用(实际控制由服务器端发来的消息控制
        If mProtocolList.ContainsKey(pCommGID) Then
            mProtocolList.Item(pCommGID).runMainCommFromVirtual()
        End If
    End Function

    Public Function useAllActualComm() As Boolean
        '此接口用于客户端使用(实际控制由服务器端发来的消息控制
        For Each mProtocol In mProtocolList.Values
            mProtocol.runMainCommFromVirtual()
        Next
    End Function

    ''' <summary>
    ''' Passes the request to the protocol's cache and returns its reply, or an empty string when
    ''' the GUID has no protocol.
    ''' </summary>
    Public Function requestVirtualCommData(ByVal pCommGID As Guid, ByVal pData As String) As String
        If mProtocolList.ContainsKey(pCommGID) Then
            Return mProtocolList.Item(pCommGID).requestCommCacheData(pData)
        End If
        Return String.Empty
    End Function

    Public Sub responseVirtualCommData(ByVal pCommGID As Guid, ByVal pData As String)
        If mProtocolList.ContainsKey(pCommGID) Then
            mProtocolList.Item(pCommGID).responseCommCacheData(pData)
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as any protocol reports that it is running, and False when the
    ''' dictionary is empty.
    ''' </summary>
    Public Function mIsRun() As Boolean
        For Each mPro In mProtocolList.Values
            If mPro.mIsRun Then Return True
        Next
        Return False
    End Function
#End Region

#Region "通讯列表-读入"
    Private Sub loadComm()
        ' The data-access object is disposed when the Using block ends, after its list has been
        ' copied into a new DBList.
        Using mDA As New Config_CommunicationDA
            mDA.loadAllCommData(MyHub.mModuleMain.getExtendKey)
            mCommunicationList = New DBList(Of Entity.Config_Communication)(mDA.mCommunicationList)
        End Using
    End Sub
#End Region

#Region "通讯-创建"
    '创建通信
    '创建Pollcar
    Protected Overridable Function createProtocol(ByVal pComm As Entity.Config_Communication) As Lorvinix.ShareModule.SuccessFailResult
        ' A missing or paused configuration, or a factory that returns Nothing, yields the
        ' do-nothing result and adds no entry.
        If pComm Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        If pComm.fPause Then Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        Try
            Dim mProtocol = TankProtocolFactory.createProtocol(pComm, Me)
            If mProtocol Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
            mProtocol.init(pComm)
            ' Add throws on a duplicate mGID after init has already run on the new protocol. The
            ' catch below logs the error, shows it, and returns it as a failure.
            mProtocolList.Add(pComm.mGID, mProtocol)
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "createProtocol")
            MsgBox("启动通讯时出现错误" & ex.Message & vbCrLf & "此通讯初始化失败", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function
#End Region

#Region "IDisposable Support"
    ' IDisposable

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The fields are set to Nothing whether or not disposing is True, and disposedValue makes
        ' any later call do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                _Halt = True
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.关闭通讯, "正在关闭通讯管理模块...")
                If mProtocolList IsNot Nothing Then
                    For Each mPro In mProtocolList.Values
                        mPro.Dispose()
                    Next
                    mProtocolList.Clear()
                End If
                If mCommunicationList IsNot Nothing Then mCommunicationList.Clear()
            End If

            mCommunicationList = Nothing
            mProtocolList = Nothing
            _GlobalEvent = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

#Region "通讯管理"
    Public Property [mHalt] As Boolean
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
            ' Each protocol's mHalt is overwritten with this value, so the setter depends on the
            ' dictionary that init creates.
            For Each mComm In mProtocolList.Values
                mComm.mHalt = _Halt
            Next
        End Set
    End Property
#End Region

#Region "初始化状态"
    Public Property mInitOK() As Boolean
        Get
            Return _mInitOK
        End Get
        Set(value As Boolean)
            _mInitOK = value
        End Set
    End Property
#End Region

End Class
