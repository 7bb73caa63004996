' Loads communication configuration rows with their serial, Ethernet and OPC port rows, links each
' communication row to the port list matching its media type, and saves all four lists in one
' transaction. The load methods fill the four public lists, and link or linkNotOpc then walks
' mCommunicationList against them. saveData submits whatever those lists hold, so a load has to
' run first. Dispose clears and drops the lists before handing off to the base class.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Config_Communication数据管理
''' </summary>
''' <remarks></remarks>
Public Class Config_CommunicationDA
    Inherits DbArmorBase(Of Config_Communication)

    ''' <summary>
    ''' DTO对象列表
    ''' </summary>
    ''' <remarks></remarks>
    Public mCommunicationList As DBList(Of Config_Communication)

    ''' <summary>
    ''' 串口的DTO列表
    ''' </summary>
    ''' <remarks></remarks>
    Public mSerialPortList As DBList(Of Config_SerialPort)

    ''' <summary>
    ''' 以太网端口的DTO列表
    ''' </summary>
    ''' <remarks></remarks>
    Public mTcpipPortList As DBList(Of Config_EthernetPort)

    ''' <summary>
    ''' OPC连接的DTO列表
    ''' </summary>
    ''' <remarks></remarks>
    Public mOpcList As DBList(Of Config_OPCClientConnectInfo)

    Public Sub New()
        ' Every DA in this file reaches SQL Server through the same MyHub.mBase connection string,
        ' which is what lets saveData share one transaction among them.
        MyBase.New(SupportDb.SQLSERVER, MyHub.mBase.connectionString)
        mTableName = "Config_Communication"
    End Sub
    ''' <summary>
    ''' The lists are cleared only on an explicit dispose, but the references are dropped on both
    ''' paths.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal pDisposing As Boolean)
        If pDisposing Then
            If mSerialPortList IsNot Nothing Then
                mSerialPortList.Clear()
            End If

            If mTcpipPortList IsNot Nothing Then
                mTcpipPortList.Clear()
            End If

            If mOpcList IsNot Nothing Then
                mOpcList.Clear()
            End If

            If mCommunicationList IsNot Nothing Then
                mCommunicationList.Clear()
            End If

        End If

        mSerialPortList = Nothing
        mTcpipPortList = Nothing
        mOpcList = Nothing
        mCommunicationList = Nothing


        MyBase.Dispose(pDisposing)
    End Sub


    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As Config_Communication
        Return New Config_Communication
    End Function

    Public Function loadCommDataNotOpc() As DBList(Of Config_Communication)
        Dim _serialPortDA As New Config_SerialPortDA
        Dim _tcpipDA As New Config_EthernetPortDA

        ' The two conditions are joined with Or, so only rows whose fMediaType is Ethernet or
        ' serial come back, and OPC rows are left out; the outer-condition query on the next call
        ' reads these conditions.
        mDBAgent.addConditionB2("fMediaType", CompareType.Equal, EMMediaType.ethernetPort, LogicType.Or, "以太网")
        mDBAgent.addConditionB2("fMediaType", CompareType.Equal, EMMediaType.serialPort, LogicType.Or, "串口")

        mCommunicationList = mFunctions.getDBListByOuterCondition()

        ' The port tables are read through fresh DA objects, and no condition is added to their
        ' agents here.
        mSerialPortList = _serialPortDA.mFunctions.getDBListByOuterCondition()
        mTcpipPortList = _tcpipDA.mFunctions.getDBListByOuterCondition()

        ' mOpcList is not reloaded on this path and may still hold an earlier load, so the
        ' OPC-free linker is used.
        linkNotOpc()

        Return mCommunicationList
    End Function

    Public Function loadAllCommData(ByVal pModule As ExtendModuleEnum) As DBList(Of Config_Communication)
        Dim _serialPortDA As New Config_SerialPortDA
        Dim _tcpipDA As New Config_EthernetPortDA
        Dim _opcDa As New Config_OPCClientConnectInfoDA

        ' The module filter is set on each DA's condition object and named by field, so the
        ' communication rows and all three port lists come from the same module.
        mCondition.fModule = pModule
        mCommunicationList = mFunctions.getDBListByCondition("fModule")

        _serialPortDA.mCondition.fModule = pModule
        mSerialPortList = _serialPortDA.mFunctions.getDBListByCondition("fModule")

        _tcpipDA.mCondition.fModule = pModule
        mTcpipPortList = _tcpipDA.mFunctions.getDBListByCondition("fModule")

        _opcDa.mCondition.fModule = pModule
        mOpcList = _opcDa.mFunctions.getDBListByCondition("fModule")

        link()

        Return mCommunicationList
    End Function

    Public Function loadAllCommData() As DBList(Of Config_Communication)
        Dim _serialPortDA As New Config_SerialPortDA
        Dim _tcpipDA As New Config_EthernetPortDA
        Dim _opcDa As New Config_OPCClientConnectInfoDA

        mCommunicationList = mFunctions.getDBListByCondition("")

        mSerialPortList = _serialPortDA.mFunctions.getDBListByCondition("")
        mTcpipPortList = _tcpipDA.mFunctions.getDBListByCondition("")
        mOpcList = _opcDa.mFunctions.getDBListByCondition("")

        link()

        Return mCommunicationList
    End Function

    ''' <summary>
    ''' Each row is dispatched by fMediaType. When the matching list is Nothing or empty, the row is
    ''' left unlinked, and other media types are skipped.
    ''' </summary>
    Private Sub link()
        For Each _comm In mCommunicationList
            If _comm.fMediaType = EMMediaType.serialPort Then
                If mSerialPortList IsNot Nothing AndAlso mSerialPortList.Count > 0 Then
                    _comm.linkSerialPort(mSerialPortList)
                End If
            ElseIf _comm.fMediaType = EMMediaType.ethernetPort Then
                If mTcpipPortList IsNot Nothing AndAlso mTcpipPortList.Count > 0 Then
                    _comm.linkTcpipPort(mTcpipPortList)
                End If
            ElseIf _comm.fMediaType = EMMediaType.opc Then
                If mOpcList IsNot Nothing AndAlso mOpcList.Count > 0 Then
                    _comm.linkOpc(mOpcList)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as link without the OPC branch. It is used by loadCommDataNotOpc, which does not load
    ''' mOpcList.
    ''' </summary>
    Private Sub linkNotOpc()
        For Each _comm In mCommunicationList
            If _comm.fMediaType = EMMediaType.serialPort Then
                If mSerialPortList IsNot Nothing AndAlso mSerialPortList.Count > 0 Then
                    _comm.linkSerialPort(mSerialPortList)
                End If
            ElseIf _comm.fMediaType = EMMediaType.ethernetPort Then
                If mTcpipPortList IsNot Nothing AndAlso mTcpipPortList.Count > 0 Then
                    _comm.linkTcpipPort(mTcpipPortList)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' 保存数据
    ''' </summary>
    Public Sub saveData()
        Dim _serialPortDA As New Config_SerialPortDA
        Dim _tcpipDA As New Config_EthernetPortDA
        Dim _opcDa As New Config_OPCClientConnectInfoDA
        Try
            ' The transaction is opened on this object and handed along the chain serial, then
            ' Ethernet, then OPC, so all four submits run under it.
            beginTran()

            Me.submit(mCommunicationList)

            _serialPortDA.mTran = mTran
            _serialPortDA.submit(mSerialPortList)

            _tcpipDA.mTran = _serialPortDA.mTran
            _tcpipDA.submit(Me.mTcpipPortList)

            _opcDa.mTran = _tcpipDA.mTran
            _opcDa.submit(mOpcList)

            ' The commit goes through _tcpipDA, which holds the transaction handed along from this
            ' object. Any failure in the submits rolls back through this object and rethrows.
            _tcpipDA.commitTran()
        Catch ex As Exception
            rollbackTran()
            Throw ex
        End Try
    End Sub
End Class
