' A user control that edits one serial-port communication entry. run loads the entity in
' mCommunication, along with mCommList, into three child editors, an address box and a protocol
' label. saveData writes the children and the address back into the entity's serial extension and
' then updates its row state. Every child change and address edit goes through checkControl, which
' re-runs checkReady, and then re-raises eChanged to the host. Callers set mCommunication before
' run; if it is Nothing, loading is skipped but mLoaded still becomes True.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class UCSerialPortConfig



    ''' <summary>
    ''' Read once, when the control is constructed.
    ''' </summary>
    Public mModule As ExtendModuleEnum = MyHub.mModuleMain.getExtendKey()
    Public mNoCIU As Boolean = False
    ''' <summary>
    ''' Passed to xCommportBackup1 as mComList in loadData.
    ''' </summary>
    Public mCommList As List(Of DalnoLix.Entity.Config_Communication)
    Public mCommunication As DalnoLix.Entity.Config_Communication
    Private _loaded As Boolean = False

    Private Sub FrmCommConfigModify_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' mLoaded is set True even when loadData is skipped or returns early in design mode.
    ''' </summary>
    Public Function run() As SuccessFailResult

        If mCommunication IsNot Nothing Then
            loadData()
        End If

        ' Runs the children's readiness checks once after loading, with pIsChange False.
        checkControl(Me, False)

        mLoaded = True
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Sub bindEvent()

    End Sub

    Public Sub breakEvent()

    End Sub

    Private Sub xCommportBackup1_changed(sender As Object, e As EventArgs) Handles xCommportBackup1.eChanged
        childrenChanged(sender, e)
    End Sub

    Private Sub xCommPortConfig1_changed(sender As Object, e As EventArgs) Handles xCommPortConfig1.changed
        childrenChanged(sender, e)
    End Sub

    Private Sub xProtocolPatrol1_changed(sender As Object, e As EventArgs) Handles xProtocolPatrol1.changed
        childrenChanged(sender, e)
    End Sub

    Private Sub xAddress_ValueChanged(sender As Object, e As EventArgs) Handles xAddress.ValueChanged
        checkControl(sender, True)
        raiseChangedEvent(sender, e)
    End Sub

    Private Sub xAddress_KeyUp(sender As Object, e As KeyEventArgs) Handles xAddress.KeyUp
        checkControl(sender, True)
        raiseChangedEvent(sender, e)
    End Sub
    Public Event eChanged As EventHandler

    '保存控件数据到实体
    Public Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
        ' The children get False whatever pSaveToStorage is, so they only write into the shared
        ' entity. Any exception in these steps becomes a fail result carrying its message.
        Try
            xCommPortConfig1.saveData(False)
            xCommportBackup1.saveData(False)
            xProtocolPatrol1.saveData(False)

            ' If mExtend is not a SerialPortExtendBase, this conversion throws and the Catch
            ' returns a fail result.
            Dim xExtend As SerialPortExtendBase = mCommunication.mExtend
            xExtend.fCIUAddress = Convert.ToInt32(xAddress.Value)
            ' The link is marked as going through the CIU unless mNoCIU is set.
            xExtend.fViaCIU = Not mNoCIU

            ' Called last so the row state reflects the fields written above.
            mCommunication.autoChangeRowState()


            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' The children are asked in a fixed order, and the first result that is not Yes is returned.
    ''' Yes is returned only when all three answer Yes.
    ''' </summary>
    Public Function checkReady(sender As Object, pSubmit As Boolean) As YesNoResult
        Dim xResult As YesNoResult
        xResult = xCommPortConfig1.checkReady(sender, pSubmit)
        If xResult.mResult <> EMYesNo.resultYes Then Return xResult

        xResult = xCommportBackup1.checkReady(sender, pSubmit)
        If xResult.mResult <> EMYesNo.resultYes Then Return xResult

        xResult = xProtocolPatrol1.checkReady(sender, pSubmit)
        If xResult.mResult <> EMYesNo.resultYes Then Return xResult

        Return YesNoResult.mYesResult
    End Function

    ''' <summary>
    ''' The first two children receive the same mExtend instance, so their edits land directly on
    ''' the entity's extension. The backup editor instead gets the row and the whole list.
    ''' </summary>
    Private Function loadData() As SuccessFailResult

        If Me.DesignMode Then
            Return SuccessFailResult.mDoNothingResult
        End If
        xCommPortConfig1.mSerialPort = mCommunication.mExtend
        xCommPortConfig1.run()
        xProtocolPatrol1.mSerialPort = mCommunication.mExtend
        xProtocolPatrol1.run()
        xCommportBackup1.mComRow = mCommunication
        xCommportBackup1.mComList = mCommList
        xCommportBackup1.run()

        Dim xProvider As New TMEnumProvider

        ' A Detached row has not yet been added to a table, so the address box keeps its current
        ' value.
        If Me.mCommunication.mRowState <> DataRowState.Detached Then
            xAddress.Value = mCommunication.mExtend.mAddress
        End If

        ' Display only: saveData never reads this label back.
        xLabProtocol.Text = DalnoLix.Entity.EnumProvider.getValueDescription(mCommunication.fProtocolType)

        _loaded = True
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Property mLoaded As Boolean
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property
    Public Property mHalt As Boolean


    ''' <summary>
    ''' Calls checkReady with pSubmit False on every change notification.
    ''' </summary>
    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        Dim xResult = checkReady(sender, False)
    End Sub

    Public Sub childrenChanged(sender As Object, e As EventArgs)
        checkControl(sender, True)
        raiseChangedEvent(sender, e)
    End Sub
    Public Sub raiseChangedEvent(sender As Object, e As EventArgs)
        ' eChangedEvent is the backing delegate VB keeps for eChanged. It is Nothing while no
        ' handler is attached.
        If eChangedEvent IsNot Nothing Then
            RaiseEvent eChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only drops the references; the entities themselves are left untouched.
    ''' </summary>
    Public Sub disposeMe()
        mCommList = Nothing
        mCommunication = Nothing
    End Sub

#Region "释放"
    Private Sub UCSerialPortConfig_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        disposeMe()
    End Sub

#End Region
End Class
