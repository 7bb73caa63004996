' Edits one tank configuration record, which the caller hands in through mTankConfig before
' showing the form. On load the type and status lists are filled, and then either defaults are
' seeded for a new record or the record's fields are copied into the controls. Every edit goes
' through checkControl, which enables OK and the ball-tank configuration button; the numeric
' handlers also run checkValue to keep the safe limits within the totals. OK writes the controls
' back between beginEdit and endEdit and returns DialogResult OK, while Cancel returns Cancel.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.ShareModuleV200.BaseFunction
Imports Lorvinix.ShareModuleV200.NumericHelper
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxyV402
Public Class FrmTankModify
    Private Sub FrmAddTank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载储罐类型
        Dim vLoader As New DBLoadProxy
        ' The lists are filled first because the SelectedValue assignments further down can only
        ' match items that are already loaded.
        vLoader.loadTankType(xCMBTankType)
        vLoader.loadBaseStateList(xCmbStatus)

        ' With no record there is nothing to edit, so the form logs the problem and returns Retry
        ' to the code that opened it.
        If mTankConfig Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("添加或修改罐记录时，没有传递mRow值。")
            Me.DialogResult = DialogResult.Retry
            Return
        End If
        With mTankConfig
            ' A Detached row is new. It gets a fresh GID, a creation stamp and a minimum volume
            ' flow of 50. The temperature defaults go only into the controls and reach the record
            ' when OK is clicked.
            If .mRowState = DataRowState.Detached Then
                .fGID = Guid.NewGuid
                .fCreateTime = Date.Now
                .fCreator = MyHub.mBase.mUserName
                .fMinVolumeFlow = 50
                '初始化默认的 温度信息
                xMaxTem.Value = 40
                xMinTem.Value = -20
            Else
                xTxtTankName.Text = .fTankName
                xCMBTankType.SelectedValue = CType(.fTankType, Global.DalnoLix.EnumTankType)
                xTxtGroup.Text = .fGroup
                xCmbStatus.SelectedValue = CType(.fStatus, Global.DalnoLix.StatusEnum)
                NumericUpDownHelper.setValue(xNumHeight, .fHeight)
                NumericUpDownHelper.setValue(xNumMaxSafeHeight, .fMaxSafeHeight)
                NumericUpDownHelper.setValue(xNumMinSafeHeight, .fMinSafeHeight)
                NumericUpDownHelper.setValue(xNumVolume, .fVolume)
                NumericUpDownHelper.setValue(xNumMaxSafeVolume, .fMaxSafeVolume)
                NumericUpDownHelper.setValue(xNumMinSafeVolume, .fMinSafeVolume)
                NumericUpDownHelper.setValue(xMaxTem, .fMaxTemperature)
                NumericUpDownHelper.setValue(xMinTem, .fMinTemperature)
                xEmptyVolume.Value = .fEmptyVolume
                xTankIndex.Value = .fTankIndex
                xTxtRemark.Text = .fRemark
            End If
        End With
        ' Setting the fields above raises their change events, and the same check then runs with
        ' each control as sender. Calling it last with Me as sender disables OK again, so an
        ' existing record cannot be saved until the user changes something.
        checkControl(Me, e)
    End Sub

    Private _rowData As DalnoLix.Entity.Config_Tank
    Public Property mTankConfig As DalnoLix.Entity.Config_Tank
        Get
            Return _rowData
        End Get
        Set(ByVal value As DalnoLix.Entity.Config_Tank)
            _rowData = value
        End Set
    End Property
    Public m_change As Boolean
    Private WithEvents myDeck As FormDeck

    ''' <summary>
    ''' OK needs a non-empty name plus a selected type and status, and it stays off whenever the
    ''' sender is the form itself. The configuration button is enabled only for the two ball-tank
    ''' types.
    ''' </summary>
    Private Sub checkControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTxtTankName.TextChanged, xTxtGroup.TextChanged, xTxtRemark.TextChanged, xCMBTankType.SelectedIndexChanged, xCmbStatus.SelectedIndexChanged, xTankIndex.ValueChanged
        btnOk.Enabled = False
        btnTankTypeConfig.Enabled = False
        If Not (xCMBTankType.SelectedIndex < 0) Then
            Dim tGetType As DalnoLix.Entity.EnumTankType = xCMBTankType.SelectedValue
            If tGetType = DalnoLix.Entity.EnumTankType.Flow_Ball_Tank OrElse tGetType = DalnoLix.Entity.EnumTankType.Ball_Tank Then
                btnTankTypeConfig.Enabled = True
            Else
                btnTankTypeConfig.Enabled = False
            End If
        End If

        If Not sender.Equals(Me) _
            AndAlso (xTxtTankName.Text.Length > 0 _
            And xCMBTankType.SelectedIndex >= 0 _
            And xCmbStatus.SelectedIndex >= 0) Then
            btnOk.Enabled = True
        End If
     End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The check runs again with the button as sender, so the save goes ahead only if the
        ' fields are still complete when OK is clicked.
        checkControl(sender, e)

        If btnOk.Enabled = True Then
            With mTankConfig
                .beginEdit()
                .fTankName = xTxtTankName.Text
                .fGroup = xTxtGroup.Text
                .fHeight = xNumHeight.Value
                .fVolume = xNumVolume.Value
                .fMaxSafeHeight = xNumMaxSafeHeight.Value
                .fMaxSafeVolume = xNumMaxSafeVolume.Value
                .fMinSafeHeight = xNumMinSafeHeight.Value
                .fMinSafeVolume = xNumMinSafeVolume.Value
                .fEmptyVolume = xEmptyVolume.Value
                ' Warehouse and material are cleared on every save made from this form.
                .fWarehouse = String.Empty
                .fMaterial = String.Empty
                .fMaxTemperature = xMaxTem.Value
                .fMinTemperature = xMinTem.Value
                .fRemark = xTxtRemark.Text
                .fStatus = xCmbStatus.SelectedValue
                .fTankType = xCMBTankType.SelectedValue
                .fTankIndex = xTankIndex.Value
                .fUpdateTime = Date.Now
                .fUpdator = MyHub.mBase.mUserName
                .endEdit(True)
            End With
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnTankTypeConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTankTypeConfig.Click
        ' The chosen type is written to the record before a sub-dialog opens. The sub-dialog
        ' receives the same record object, so anything it sets stays on the record even if this
        ' form is later cancelled.
        mTankConfig.fTankType = xCMBTankType.SelectedValue
        Select Case mTankConfig.fTankType
            Case DalnoLix.Entity.EnumTankType.Ball_Tank
                Dim tDialog As New DlgBallTankConfig With {.mBaseRow = mTankConfig}
                If tDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    checkControl(sender, e)
                End If
            Case DalnoLix.Entity.EnumTankType.Flow_Ball_Tank
                Dim tDialog As New DlgTankFuDingConfig With {.mBaseRow = mTankConfig}
                If tDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    checkControl(sender, e)
                End If
            Case Else
                Return
        End Select
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancle.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public mSelectedGroupDict As Dictionary(Of Guid, String)


    Private Sub xButtonGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonGroup.Click
        Dim tDialog As New FrmTankGroup
        ' Current group memberships are read from the database by tank GID. For a new tank this is
        ' the GID created at load.
        tDialog.mSelectedGroupDict = MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupDictByTankGIDFromDB(mTankConfig.fGID)

        Try
            If tDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The array is sized Count - 1, so zero selected groups give an empty array and an
                ' empty group text. For example, groups "A" and "B" become "A,B".
                Dim tGraveGroup(tDialog.mSelectedGroupDict.Count - 1) As String
                tDialog.mSelectedGroupDict.Values.CopyTo(tGraveGroup, 0)
                xTxtGroup.Text = String.Join(",", tGraveGroup)
                ' The chosen dictionary is kept on the form so the caller can read the group
                ' selection after OK.
                Me.mSelectedGroupDict = tDialog.mSelectedGroupDict
                checkControl(sender, e)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankModify.GroupSelect", ex)
            MsgBox(ex.Message, , MyHub.mBase.appTitle)
        Finally
            ' The group dialog is closed and disposed whether the selection succeeded or threw.
            tDialog.Close()
            tDialog.Dispose()
        End Try

    End Sub

#Region "Input Control Event"
    Private Sub x_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles xEmptyVolume.ValueChanged
        checkControl(sender, e)
    End Sub
    ''' <summary>
    ''' On mouse up, a text box gets all of its text selected, while a numeric box only takes focus.
    ''' </summary>
    Private Sub x_GotFocus(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles xTxtTankName.MouseUp, xTxtGroup.MouseUp, xNumHeight.MouseUp, xNumMaxSafeHeight.MouseUp, xNumMinSafeHeight.MouseUp, xNumVolume.MouseUp, xNumMaxSafeVolume.MouseUp, xNumMinSafeVolume.MouseUp, xTankIndex.MouseUp, xEmptyVolume.MouseUp
        If TypeOf sender Is TextBox Then
            CType(sender, TextBox).SelectAll()
        ElseIf TypeOf sender Is NumericUpDown Then
            CType(sender, NumericUpDown).Select()
        End If
    End Sub

    Private Sub x_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles xNumHeight.KeyUp, xNumMaxSafeHeight.KeyUp, xNumMinSafeHeight.KeyUp, xNumVolume.KeyUp, xNumMaxSafeVolume.KeyUp, xNumMinSafeVolume.KeyUp, xTankIndex.KeyUp, xEmptyVolume.KeyUp, xMinTem.KeyUp, xMaxTem.KeyUp
        ' Key presses also re-run the enable check, so typing in the numeric boxes updates the
        ' buttons as keys are released.
        checkControl(sender, EventArgs.Empty)
    End Sub

    Private Sub xNum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xNumHeight.ValueChanged, xNumMaxSafeHeight.ValueChanged, xNumMinSafeHeight.ValueChanged, xNumVolume.ValueChanged, xNumMaxSafeVolume.ValueChanged, xNumMinSafeVolume.ValueChanged, xMaxTem.ValueChanged, xMinTem.ValueChanged
        checkValue()
        checkControl(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The safe maxima are clamped down to the total height or volume, and a safe minimum above its
    ''' maximum is reset to 0. For example, with height 10, max safe 12 and min safe 11, max safe
    ''' becomes 10 and min safe becomes 0. Each assignment raises ValueChanged again, and that
    ''' nested call finds nothing left to change.
    ''' </summary>
    Private Sub checkValue()
        If (xNumHeight.Value < xNumMaxSafeHeight.Value) Then
            xNumMaxSafeHeight.Value = xNumHeight.Value
        End If
        If (xNumVolume.Value < xNumMaxSafeVolume.Value) Then
            xNumMaxSafeVolume.Value = xNumVolume.Value
        End If
        If (xNumMaxSafeHeight.Value < xNumMinSafeHeight.Value) Then
            xNumMinSafeHeight.Value = 0
        End If
        If (xNumMaxSafeVolume.Value < xNumMinSafeVolume.Value) Then
            xNumMinSafeVolume.Value = 0
        End If
    End Sub

#End Region

End Class
