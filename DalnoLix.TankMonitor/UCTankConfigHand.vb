' A user control that lets an operator switch a tank's product level, product temperature and
' water level between collected and hand-entered values. Setting mTankGID looks the tank up in the
' tank farm's list and hooks its data-changed event. loadData copies the three hand-entry flags
' from the matching base tank row, and the current readings from the live tank, into the controls
' under a reader lock. saveData writes the flags back under a writer lock, then pushes
' hand-entered values to the live tank or restores its status. Checkbox, key and value changes
' re-run checkControl and raise changed for the host.
Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports DalnoLix.Base

Public Class UCTankConfigHand


    Private _TankGID As Guid

    ''' <summary>
    ''' Declared WithEvents, so assigning a tank here attaches _Tank_eChanged to its eDataChanged
    ''' event and assigning Nothing detaches it.
    ''' </summary>
    Private WithEvents _Tank As TankBase

#Region "TankProperty"
    Public Property mTankGID() As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            ' The lookup runs only at runtime and for a non-empty GID. A GID not found in the list
            ' leaves the previously hooked tank in place.
            If Me.DesignMode = False AndAlso _TankGID <> Guid.Empty Then searchTank()
        End Set
    End Property

    Private Sub searchTank()
        Dim myTank As TankBase
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(_TankGID) Then
            myTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(_TankGID)
            _Tank = myTank
        End If
    End Sub

    Private Delegate Sub _Tank_eChangedCaller(ByVal sender As Object, ByVal e As TankChangedEventArgs)
    ''' <summary>
    ''' The tank may raise its event on a worker thread. BeginInvoke posts the same handler to the
    ''' UI thread without waiting, and there InvokeRequired is False, so only the enabled state is
    ''' refreshed and no values are reloaded.
    ''' </summary>
    Private Sub _Tank_eChanged(ByVal sender As Object, ByVal e As TankChangedEventArgs) Handles _Tank.eDataChanged
        If Me.InvokeRequired Then
            Dim myCall As New _Tank_eChangedCaller(AddressOf _Tank_eChanged)
            Me.BeginInvoke(myCall, New Object() {sender, e})
        Else
            Me.checkControl(sender, False)
        End If
    End Sub

    Private ReadOnly Property mTank() As TankBase
        Get
            Dim myTank As TankBase
            If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
                myTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(mTankGID)
                Return myTank
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

    Public Event changed As EventHandler
    ''' <summary>
    ''' Each numeric editor is enabled only while its hand-entry checkbox is checked. The sender and
    ''' pIsChange arguments do not affect the result.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

        xProductLevel.Enabled = xUseProductLevelHand.Checked
        xProductTem.Enabled = xUseProductTemHand.Checked
        xWaterLevel.Enabled = xWaterLevelHand.Checked

    End Sub
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function
    Public Sub loadData()
        Dim myTank As TankBase = Nothing
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(Me.mTankGID) Then
            myTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(mTankGID)
        End If

        Try
            ' The acquire sits before the inner Try, so ReleaseReaderLock runs only once the lock
            ' is held. A lock not granted within 1000 ms throws, and the outer Catch only logs the
            ' exception.
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireReaderLock(1000)
            Try
                Dim myBase_TankView As LBase_Tank = (From a In MyHub.mModuleMain.mTankFarm.mBase_Tank Where a.fGID = mTankGID).FirstOrDefault
                If myBase_TankView Is Nothing Then
                    ' Returning here still passes through the Finally that releases the lock, but
                    ' skips checkControl.
                    MsgBox("当前罐的数据已不存在,无法导入参数。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                    Return
                End If
                ' mLoaded is False while the checkboxes are set, so Hand_CheckedChanged neither
                ' prompts nor raises changed for these programmatic changes.
                mLoaded = False
                With myBase_TankView
                    xUseProductLevelHand.Checked = .fUseLevelHand
                    xUseProductTemHand.Checked = .fUseProductTemHand
                    xWaterLevelHand.Checked = .fWaterLevelHand
                    mLoaded = True
                    If myTank IsNot Nothing Then
                        ' Level and water level are divided by 1000 for display and multiplied by
                        ' 1000 on save, e.g. a stored 2500 shows as 2.5. These assignments still
                        ' raise changed through x_ValueChanged, which does not check mLoaded.
                        Me.xProductLevel.Value = myTank.mData.Level / 1000
                        Me.xProductTem.Value = myTank.mData.Temperature
                        Me.xWaterLevel.Value = myTank.mData.WaterLevel / 1000
                    End If

                End With
            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseReaderLock()
            End Try
            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.loadData", ex, "mMutexBaseTank")
        End Try

    End Sub
    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Dim myTank As TankBase = Nothing
        If MyHub.mModuleMain.mTankFarm.mTankList.ContainsKey(mTankGID) Then
            myTank = MyHub.mModuleMain.mTankFarm.mTankList.Item(mTankGID)
        End If


        Try
            ' Unlike loadData, saveData logs and then rethrows, so a lock timeout or a deleted row
            ' reaches the caller.
            MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.AcquireWriterLock(1000)
            Try
                Dim myBase_Tank As LBase_Tank = (From a In MyHub.mModuleMain.mTankFarm.mBase_Tank Where a.fGID = mTankGID).FirstOrDefault
                If myBase_Tank Is Nothing Then Throw New Exception("操作的数据行已被删除，无法保存数据。")
                With myBase_Tank
                    .fUseLevelHand = xUseProductLevelHand.Checked
                    .fUseProductTemHand = xUseProductTemHand.Checked
                    .fWaterLevelHand = xWaterLevelHand.Checked
                End With

            Finally
                MyHub.mModuleMain.mTankFarm.mRWLockBaseTank.ReleaseWriterLock()
            End Try
            '为程序下次读取访问用
            If myTank IsNot Nothing Then
                If xUseProductLevelHand.Checked Then
                    myTank.mData.Level = Me.xProductLevel.Value * 1000
                    ' A checked box overwrites the reading and marks its status as hand-entered.
                    ' An unchecked box hands the status back to the tank through its restore
                    ' methods.
                    myTank.mData.mStore.LevelStatus = "手工输入"
                Else
                    myTank.restoreLevelStatus()
                End If
                If xUseProductTemHand.Checked Then
                    myTank.mData.Temperature = Me.xProductTem.Value
                    myTank.mData.TempStatus = "手工输入"
                Else
                    myTank.restoreTemStatus()
                End If
                If xWaterLevelHand.Checked Then
                    myTank.mData.WaterLevel = Me.xWaterLevel.Value * 1000
                    myTank.mData.WaterStatus = "手工输入"
                Else
                    myTank.restoreWaterStatus()
                End If
            End If


            checkControl(Me, False)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("DlgTankConfig.saveData", ex, "mRWLockBaseTank")
            Throw
        End Try

    End Sub

    Private Sub DlgTankConfigHand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
    Private Sub UCTankConfigHand_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing the WithEvents field detaches the handler, so the tank no longer calls into the
        ' disposed control.
        _Tank = Nothing
    End Sub
    ''' <summary>
    ''' One-shot flag that swallows the CheckedChanged raised when a declined change is reverted in
    ''' code.
    ''' </summary>
    Private _NotHandler As Boolean = False
    Private Sub Hand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xWaterLevelHand.CheckedChanged, xUseProductTemHand.CheckedChanged, xUseProductLevelHand.CheckedChanged
        If _Loaded = True Then
            If Me.DesignMode Then Exit Sub
            ' Trace: the user checks a box and answers No, so the flag is set and Checked is set
            ' back to False. The nested event sees the flag, clears it and exits. The outer call
            ' then still runs checkControl and raises changed once.
            If _NotHandler Then
                _NotHandler = False
                Exit Sub
            End If
            If TypeOf sender Is CheckBox Then
                Dim myCheckBox As CheckBox = CType(sender, CheckBox)
                If myCheckBox.Checked Then
                    If MsgBox("启用手工数据输入功能，将停止采集此项数据。" & vbCrLf & "确认要修改吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        _NotHandler = True
                        myCheckBox.Checked = False
                    End If
                Else
                    If MsgBox("取消手工数据输入功能，将恢复此现场数据的采集。" & vbCrLf & "确认要修改吗？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        _NotHandler = True
                        myCheckBox.Checked = True
                    End If
                End If

            End If
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Raises changed on every key release, so the host hears of edits before the editor commits a
    ''' new value.
    ''' </summary>
    Private Sub xProductLevel_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xWaterLevel.KeyUp, xProductTem.KeyUp, xProductLevel.KeyUp
        If Me.DesignMode = False Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub

    Private Sub x_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xProductLevel.ValueChanged, xProductTem.ValueChanged, xWaterLevel.ValueChanged
        If Me.DesignMode = False Then
            checkControl(sender, True)
            RaiseEvent changed(sender, e)
        End If
    End Sub


End Class
