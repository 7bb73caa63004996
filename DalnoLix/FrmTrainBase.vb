''' <summary>
''' Lists train records in a grid, filtered by a state combo box, and lets the user add, edit and
''' delete them through FrmTrainBaseModify, or pick one when the form is opened as a dialog. On load
''' the table adapter gets MyHub.mBase's connection, the grid is filled, and then the state choices
''' are loaded. Every change of the state choice refills the grid. Each grid selection change looks
''' up the matching row into currentTrainInfo, which editing, deleting and double-clicking all read.
''' When opened through showSelectDialog the navigator is hidden, so a double-click stores the train
''' code, contact person and capacity and closes with OK instead of editing.
''' </summary>
Public Class FrmTrainBase
    Private m_selectedValue As String
    Dim currentTrainInfo As ArcTrain.ArcTrainRow
    '司机名称
    Private m_driver As String
    '最大载重量
    Private m_max As String


    '对外提供一个属性，用于获得用户选择的火车
    Public Property Driver() As String
        Get
            Return m_driver
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as an empty string, so readers of Driver never get Nothing; the
            ' double-click handler writes m_driver directly and bypasses this.
            If value Is Nothing Then
                m_driver = ""
            Else
                m_driver = value
            End If
        End Set
    End Property
    Public Property Max() As String
        Get
            Return m_max
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then
                m_max = ""
            Else
                m_max = value
            End If
        End Set
    End Property
    Public Property selectedValue() As String
        Get
            ' Unlike Driver and Max, the Nothing check happens on read, so the field itself may
            ' still hold Nothing.
            If m_selectedValue Is Nothing Then
                Return String.Empty
            Else
                Return m_selectedValue
            End If
        End Get
        Set(ByVal value As String)
            m_selectedValue = value
        End Set
    End Property
    Private Sub FrmTrainBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The adapter must have its connection before loadData runs any fill.
        ArcTrainTableAdapter1.Connection = MyHub.mBase.connection
        ' The state list is still empty here, so SelectedIndex is -1 and this first fill loads all
        ' rows.
        loadData()
        loadSelect()

    End Sub
    Private Sub loadSelect()
        Dim loadMethod As ClsLoadSelect(Of ListControl)
        loadMethod = New ClsLoadSelect(Of ListControl)
        loadMethod.LoadArcState(Me.cmbState.ComboBox)
    End Sub
    Protected Sub loadData()
        ' With a state chosen, its SelectedValue is converted to Short and used as the filter, so
        ' a value of 2 runs FillByState(table, 2); index -1 falls through to an unfiltered Fill.
        If Me.cmbState.SelectedIndex >= 0 Then
            ArcTrainTableAdapter1.FillByState(ArcTrain1._ArcTrain, CShort(Me.cmbState.ComboBox.SelectedValue))
            Return
        End If
        Me.ArcTrainTableAdapter1.Fill(Me.ArcTrain1._ArcTrain)
    End Sub

    Private Sub TrainDataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        controlcheck()

    End Sub
    Private Sub controlcheck()
        ' currentTrainInfo stays Nothing until a grid row has been looked up; the delete button is
        ' then left as it is.
        If currentTrainInfo Is Nothing Then
            Return
        End If
        ' Deleting is only enabled for trains in state StatusEnum.停止使用.
        If Me.currentTrainInfo.State = StatusEnum.停止使用 Then
            Me.BindingNavigatorDeleteItem.Enabled = True
        Else
            Me.BindingNavigatorDeleteItem.Enabled = False
        End If
    End Sub
    Public Function showSelectDialog() As DialogResult
        ' Hiding the navigator also serves as the select-mode flag that the double-click handler
        ' checks.
        Me.TrainBindingNavigator.Visible = False
        Me.TrainDataGridView.Dock = DockStyle.Fill
        Return Me.ShowDialog()

    End Function

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim temp As FrmTrainBaseModify
        Dim tempRow As ArcTrain.ArcTrainRow
        temp = New FrmTrainBaseModify

        ' The new row stays detached and is added to the table only after the dialog returns OK,
        ' so cancelling leaves the table unchanged.
        tempRow = Me.ArcTrain1._ArcTrain.NewArcTrainRow
        temp.TrainInformation = tempRow
        temp.needToDo = DoType.add
        If DialogResult.OK = temp.ShowDialog Then
            Try
                Me.ArcTrain1._ArcTrain.Rows.Add(tempRow)
                Me.ArcTrainTableAdapter1.Update(tempRow)
                ' AcceptChanges marks the inserted row as unchanged; on failure RejectChanges
                ' removes the added row again.
                Me.ArcTrain1.AcceptChanges()
            Catch ex As Exception
                Dim strMsg As String
                strMsg = "新增数据时发生异常,可能由以下原因产生：" & Chr(13) & ex.Message
                MessageBox.Show(strMsg, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.lblHelp.Text = strMsg
                Me.ArcTrain1.RejectChanges()
            End Try
        End If
    End Sub
    Private Sub updateCurrentTrain()
        Dim temp As FrmTrainBaseModify
        temp = New FrmTrainBaseModify
        If Me.TrainDataGridView.CurrentRow Is Nothing Then
            MessageBox.Show("请选择你要修改的火车信息", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        temp.needToDo = DoType.update
        ' The dialog gets the same row object, so its edits land directly in the table row, and
        ' Update then writes them to the database.
        temp.TrainInformation = Me.currentTrainInfo
        If temp.ShowDialog = DialogResult.OK Then
            Try
                Me.ArcTrainTableAdapter1.Update(temp.TrainInformation)
                Me.ArcTrain1._ArcTrain.AcceptChanges()
            Catch ex As Exception
                Dim strMsg As String
                strMsg = "更新数据发生异常,可能由以下原因产生：" & ex.ToString
                MessageBox.Show(strMsg, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.lblHelp.Text = strMsg
                ' RejectChanges restores the row's original values after a failed save.
                Me.ArcTrain1._ArcTrain.RejectChanges()
            End Try

        End If
    End Sub
    Private Sub ArcCarsBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcCarsBindingNavigatorSaveItem.Click
        updateCurrentTrain()
    End Sub

    Private Sub TrainDataGridView_SelectionChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainDataGridView.SelectionChanged
        If Me.TrainDataGridView.CurrentRow Is Nothing Then
            Return
        End If
        Dim strTrainCode As String

        ' The train code in the grid cell is the key FindBytrainCode uses to get the typed row;
        ' with no match, currentTrainInfo becomes Nothing.
        strTrainCode = CStr(Me.TrainDataGridView.CurrentRow.Cells(Me.TrainCodeDataGridViewTextBoxColumn.Index).Value)
        Me.currentTrainInfo = Me.ArcTrain1._ArcTrain.FindBytrainCode(strTrainCode)
        controlcheck()
    End Sub
    '删除
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If Me.TrainDataGridView.CurrentRow Is Nothing Then
            MessageBox.Show("请选择你要删除的数据行", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.lblHelp.Text = "请选择你要删除的数据行"
            Return
        End If
        If DialogResult.OK = MessageBox.Show("您是否真的要删除该数据", "删除提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) Then
            With Me.currentTrainInfo
                ' Delete only marks the row as Deleted; nothing reaches the database until Update
                ' below.
                .Delete()
            End With
            Try
                '删除数据
                Me.ArcTrainTableAdapter1.Update(DirectCast(Me.ArcTrain1._ArcTrain.GetChanges(DataRowState.Deleted), ArcTrain.ArcTrainDataTable))
                Me.ArcTrain1.AcceptChanges()
            Catch ex As Exception
                Dim strMsg As String
                strMsg = "信息删除产生错误！，可能由以下原因产生" & ex.Message
                MessageBox.Show(strMsg, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Me.lblHelp.Text = strMsg
                ' On failure the deleted row is restored to its earlier state.
                Me.ArcTrain1.RejectChanges()
            End Try
        End If
    End Sub

    Private Sub TrainDataGridView_DoubleClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrainDataGridView.DoubleClick
        If Me.TrainDataGridView.CurrentRow Is Nothing Then
            Return
        End If
        ' The backing fields are set directly, so the caller reads them through selectedValue,
        ' Driver and Max once the dialog closes.
        m_selectedValue = Me.currentTrainInfo.trainCode
        m_driver = Me.currentTrainInfo.ContactPerson
        m_max = Me.currentTrainInfo.weightCarry.ToString
        ' In select mode, setting DialogResult closes the modal dialog with OK; in normal mode a
        ' double-click opens the row for editing.
        If Me.TrainBindingNavigator.Visible = False Then
            Me.DialogResult = DialogResult.OK
            Return
        End If
        updateCurrentTrain()
    End Sub

    Private Sub TrainDataGridView_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles TrainDataGridView.DataBindingComplete
        ' The state text is rebuilt only after a full rebind, such as a Fill, not on single-row
        ' changes.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            Dim i As Integer
            For i = 0 To Me.TrainDataGridView.Rows.Count - 1
                Dim temp As StatusEnum
                Dim strValue As String
                strValue = Me.TrainDataGridView.Rows(i).Cells("StateDataGridViewTextBoxColumn").Value.ToString
                ' Enum.Parse accepts either a member name or a numeric string, so a cell holding
                ' "1" yields the StatusEnum with value 1, whose display text goes into
                ' StateString.
                temp = CType(CInt([Enum].Parse(GetType(StatusEnum), strValue)), StatusEnum)
                Me.TrainDataGridView.Rows(i).Cells("StateString").Value = EnumProvider.getBaseDataStateText(temp)
            Next
        End If
    End Sub

    Private Sub cmbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbState.SelectedIndexChanged
        ' Each change of state reruns loadData, which reapplies the filter.
        loadData()
    End Sub
End Class
