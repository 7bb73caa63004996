''' <summary>
''' Shows the ArcCars rows in a grid, edits them through a FrmCarBaseModify dialog, and can also
''' serve as a picker that hands back the chosen car's CarID, contact person and MaxNum through its
''' public properties. On load the table adapter gets its connection and the state combo is filled;
''' loadData is reached only from that combo's SelectedIndexChanged, so the grid stays empty until
''' it fires. A selection change looks the row up into currentCar and calls controlcheck to enable
''' the edit and delete buttons. Each add, edit or delete sends the pending changes through
''' ArcCarsTableAdapter.Update and then accepts them, or rejects them if the save throws.
''' </summary>
Public Class FrmCarBase
    Private c_count As Short
    Private m_selectedValue As String
    Private m_driver As String
    Private m_max As String

#Region "属性定义"
    ''' <summary>
    ''' Filled only by a double-click on a row; it reads as "" until then, so callers can test for
    ''' an empty string instead of Nothing.
    ''' </summary>
    Public Property selectedValue() As String
        Get
            If m_selectedValue Is Nothing Then
                Return ""
            End If
            Return m_selectedValue
        End Get
        Set(ByVal value As String)
            m_selectedValue = value
        End Set
    End Property

    Public Property Driver() As String
        Get
            If m_driver Is Nothing Then
                Return ""
            End If
            Return m_driver
        End Get
        Set(ByVal value As String)
            m_driver = value
        End Set
    End Property

    Public Property Max() As String
        Get
            If m_max Is Nothing Then
                Return ""
            End If
            Return m_max
        End Get
        Set(ByVal value As String)
            m_max = value
        End Set
    End Property
#End Region

    Private Sub ArcCarsBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcCarsBindingNavigatorSaveItem.Click
        ' Needs both a selected row and a non-empty grid. The dialog works on currentCar itself,
        ' so on OK the pending row changes are sent with GetChanges.
        If Not currentCar Is Nothing And Not Me.carCount = 0 Then
            Dim carModify As FrmCarBaseModify = New FrmCarBaseModify()
            carModify.carData = currentCar
            If carModify.ShowDialog() = DialogResult.OK Then
                Try
                    Me.ArcCarsTableAdapter.Update(Me.Car.ArcCars.GetChanges())
                    Me.Car.ArcCars.AcceptChanges()
                Catch exp As Exception
                    Dim ErrorMessage As String
                    ErrorMessage = "修改编号为 " & Me.currentCar.CarID & "的信息时错误，可能由以下原因产生：" & vbCr & vbCr & _
                                                exp.Message.ToString()
                    MessageBox.Show(ErrorMessage, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' RejectChanges reverts every pending change in the table, so the grid again
                    ' shows the values from before the failed save.
                    Me.Car.ArcCars.RejectChanges()
                End Try
            End If
            ' Disposed on both OK and cancel, because ShowDialog forms are not disposed when they
            ' close.
            carModify.Dispose()

        Else
            MessageBox.Show("请您选择要修改的记录！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub controlcheck()
        ' Both buttons start disabled and are re-enabled only for a valid selection. Delete also
        ' needs State 0, while edit allows any state.
        Me.ArcCarsBindingNavigatorSaveItem.Enabled = False
        Me.BindingNavigatorDeleteItem.Enabled = False
        If Not currentCar Is Nothing And Me.carCount <> 0 Then
            ArcCarsBindingNavigatorSaveItem.Enabled = True
            With currentCar
                If .State = 0 Then
                    Me.BindingNavigatorDeleteItem.Enabled = True
                End If
            End With
        End If
    End Sub

#Region "载入数据"

#Region "全局变量"
    Dim m_car As Car.ArcCarsRow

    Private Property currentCar() As Car.ArcCarsRow
        Get
            Return Me.m_car
        End Get
        Set(ByVal Value As Car.ArcCarsRow)
            Me.m_car = Value
        End Set
    End Property
#End Region

#Region "目前记录数"
    Private ReadOnly Property carCount() As Integer
        Get
            ' Reads the grid's RowCount on every access. c_count only caches the last value.
            c_count = Me.ArcCarsDataGridView.RowCount
            Return c_count
        End Get
    End Property
#End Region

#End Region

    Private Sub CarBaseData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        controlcheck()
        ' controlcheck runs while currentCar is still Nothing, so both buttons open disabled.
        loadSelect()
    End Sub

    Private Sub loadSelect()
        Me.ArcCarsTableAdapter.Connection = MyHub.mBase.connection
        Dim selectLoad As New ClsLoadSelect(Of ListControl)
        selectLoad.LoadArcState(Me.tcmbState.ComboBox)
    End Sub

    Private Sub loadData()
        ' The navigator is hidden only by showSelectDialog. Picker mode therefore always loads
        ' state 1. Manage mode loads the chosen state, or every row when nothing is chosen (index
        ' -1).
        If Me.ArcCarsBindingNavigator.Visible Then
            If (Me.tcmbState.SelectedIndex >= 0) Then
                Me.ArcCarsTableAdapter.FillByState(Me.Car.ArcCars, CType(Me.tcmbState.ComboBox.SelectedValue, Integer))
            Else
                Me.ArcCarsTableAdapter.Fill(Me.Car.ArcCars)
            End If
        Else
            Me.ArcCarsTableAdapter.FillByState(Me.Car.ArcCars, 1)
        End If
    End Sub


    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim carModify As FrmCarBaseModify = New FrmCarBaseModify
        ' NewArcCarsRow creates a detached row. It joins the table only after OK, so a cancel
        ' leaves the table untouched.
        carModify.carData = Me.Car.ArcCars.NewArcCarsRow
        If carModify.ShowDialog() = DialogResult.OK Then
            Try
                Me.Car.ArcCars.AddArcCarsRow(carModify.carData)
                ' Update returns the number of affected rows. Changes are accepted only when at
                ' least one row was written.
                If Me.ArcCarsTableAdapter.Update(Me.Car.ArcCars.GetChanges()) > 0 Then
                    Me.Car.ArcCars.AcceptChanges()
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbOKOnly, "信息提示")
                Me.Car.ArcCars.RejectChanges()
            End Try
        End If
        carModify.Dispose()
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        If Not Me.currentCar Is Nothing And Me.carCount <> 0 Then
            With Me.currentCar
                If .State = 0 Then
                    Try
                        If MsgBox("确定要删除编号为：" & .CarID & "　的记录吗？", vbYesNo, "提示信息") = vbYes Then
                            ' Delete only marks the row as Deleted. Update sends the delete, and
                            ' AcceptChanges then removes the row. On failure RejectChanges
                            ' restores it.
                            .Delete()
                            Me.ArcCarsTableAdapter.Update(Me.Car.ArcCars.GetChanges())
                            Me.Car.ArcCars.AcceptChanges()
                        End If
                    Catch exp As Exception
                        Dim ErrorMessage As String
                        ErrorMessage = "删除汽车信息时产生错误，可能是以下原因：" & vbCr & vbCr & _
                                           exp.Message.ToString()

                        MessageBox.Show(ErrorMessage, "信息错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Car.ArcCars.RejectChanges()
                    End Try
                Else
                    MsgBox("当前状态不允许删除记录", MsgBoxStyle.Information, "删除提示")
                End If
            End With
        Else
            MsgBox("请选择要删除的记录.", MsgBoxStyle.Information, "删除提示")
        End If
    End Sub

#Region "显示数据"
    Private Sub ArcCarsDataGridView_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ArcCarsDataGridView.DataBindingComplete
        ' Only a full rebind, such as after a Fill, rewrites the display column. Example: a State
        ' cell holding 0 gives "0", and Enum.Parse turns that numeric string into the StatusEnum
        ' member with value 0, whose text fills StateString.
        If e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            Dim i As Integer
            Dim sValue As String
            Dim enumDbStatus As StatusEnum
            For i = 0 To Me.ArcCarsDataGridView.Rows.Count - 1
                sValue = Me.ArcCarsDataGridView.Rows(i).Cells("State").Value.ToString
                enumDbStatus = CType([Enum].Parse(GetType(StatusEnum), sValue), StatusEnum)
                Me.ArcCarsDataGridView.Rows(i).Cells("StateString").Value = EnumProvider.getBaseDataStateText(enumDbStatus)
            Next
        End If
    End Sub
#End Region

    Public Function showSelectDialog() As DialogResult
        ' With the navigator hidden, loadData switches to state 1 and a double-click closes the
        ' dialog with OK.
        Me.ArcCarsBindingNavigator.Visible = False
        ArcCarsDataGridView.Dock = DockStyle.Fill
        Return Me.ShowDialog()
    End Function


    Private Sub tcmbState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcmbState.SelectedIndexChanged
        loadData()
    End Sub

    Private Sub ArcCarsDataGridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArcCarsDataGridView.DoubleClick
        If Not Me.currentCar Is Nothing And Me.carCount <> 0 Then
            ' The three fields are set in both modes, so the properties hold the last
            ' double-clicked row even when the form is used for managing.
            m_selectedValue = Me.currentCar.CarID
            m_driver = Me.currentCar.ContactPerson
            m_max = Me.currentCar.MaxNum.ToString()
            If Not Me.ArcCarsBindingNavigator.Visible Then
                ' Setting DialogResult on a modal form closes it, so showSelectDialog returns OK
                ' to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                ' In manage mode a double-click opens the same editor as the save button. The
                ' handler ignores its sender and event arguments, so passing Nothing is enough.
                ArcCarsBindingNavigatorSaveItem_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub ArcCarsDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArcCarsDataGridView.SelectionChanged

        If Not ArcCarsDataGridView.CurrentRow Is Nothing Then
            ' The key comes from the DataGridViewTextBoxColumn1 cell and is matched with
            ' FindByCarID. When no row matches, currentCar becomes Nothing and controlcheck leaves
            ' both buttons disabled.
            Dim key As String = ArcCarsDataGridView.CurrentRow.Cells(DataGridViewTextBoxColumn1.Index).Value
            Me.currentCar = Me.Car.ArcCars.FindByCarID(key)
            controlcheck()
        End If

    End Sub

End Class
