' Shows products in a grid and works in two modes: as an editor where products are added, changed
' and deleted, or as a picker that returns one product's GoodsID. At load, the class filter is
' filled. Each class change calls loadData, which reloads from ProductDBAccess, rebinds the grid
' and then calls checkControl to set button states. Add and modify check for duplicate keys
' through mCondition and mFunctions before writing. Any successful write sets _changed, which the
' close handler reads to broadcast change events. Picker mode is switched on by showSelectDialog
' before the dialog opens, and the caller then reads mSelectValue.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy

Public Class FrmGoodsBase
    Implements IFormSelect

    Private _productList As DBList(Of ProductEntity)
    ''' <summary>
    ''' Set only after a successful insert, update or delete, and read on close to decide whether to
    ''' send change notifications.
    ''' </summary>
    Private _changed As Boolean = False
    ''' <summary>
    ''' Set only by showSelectDialog; it decides which list loadData fetches and which buttons
    ''' checkControl shows.
    ''' </summary>
    Private selectMode As Boolean = False

    ''' <summary>
    ''' Nothing when the grid has no current row, so every caller checks it before use.
    ''' </summary>
    Private ReadOnly Property mCurrentGoods() As ProductEntity
        Get
            If xDataGridView.CurrentRow Is Nothing Then
                Return Nothing
            End If
            Return CType(xDataGridView.CurrentRow.DataBoundItem, ProductEntity)
        End Get
    End Property

    Private Sub loadSelect()
        Dim mLoader As New DBLoadProxy
        mLoader.loadProductClass(xClass.ComboBox)
    End Sub

#Region "数据加载"

    ''' <summary>
    ''' In picker mode getProductListB is always used and the class filter is ignored. Otherwise a
    ''' SelectedIndex below zero loads the unfiltered modify list, and any selection filters by the
    ''' combo's SelectedValue.
    ''' </summary>
    Private Sub loadData()
        Using db As New ProductDBAccess()
            If selectMode = True Then
                _productList = db.getProductListB()
            Else
                If xClass.SelectedIndex < 0 Then
                    _productList = db.getModifyProductList
                Else
                    _productList = db.getModifyProductListByClass(xClass.ComboBox.SelectedValue)
                End If
            End If
        End Using
        ' Rebinding can change the current row, so button states are recomputed right after it.
        xDataGridView.DataSource = _productList
        Me.checkControl()
    End Sub
#End Region


    Private Sub FrmGoodsBase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Two notifications go out when something was written: a global event carrying the current
        ' list, and a manual Modified event for ProductEntity.
        If _changed Then
            MyHub.mBase.mGlobalEvent.raiseEventDataChanged(_productList, GetType(ProductEntity))
            DbArmorBase(Of ProductEntity).raiseManualDataChangedEvent(Me, DataRowState.Modified)
        End If
    End Sub

    Private Sub FrmGoodsBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'load select;
        Me.loadSelect()
    End Sub


#Region "计量器"

#Region "计量器分类"

    ''' <summary>
    ''' Every class change reloads the grid from the database.
    ''' </summary>
    Private Sub xClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClass.SelectedIndexChanged
        Me.loadData()
    End Sub


#End Region

#Region "添加"


    Private Sub xAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAdd.Click
        Dim dlg As New FrmGoodsBaseModify
        dlg.rowData = New ProductEntity
        ' The new record's class defaults to oilCheng. When an item is selected and its value is
        ' not nullOrAll, that class is preselected in the dialog instead.
        Dim newClass As EnumProductClass = EnumProductClass.oilCheng
        If xClass.ComboBox.SelectedItem IsNot Nothing Then
            If xClass.ComboBox.SelectedValue <> EnumProductClass.nullOrAll Then
                newClass = CType(xClass.ComboBox.SelectedValue, EnumProductClass)
            End If
        End If
        dlg.setDefaultClass(newClass)

        If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                Using db As New ProductDBAccess()
                    ' Two checks run before inserting: existByKey on GoodsID, then existByUnique
                    ' after fProductIndex is also set. Either hit shows a message, disposes the
                    ' dialog and leaves through Exit Sub, which skips the final Dispose and
                    ' checkControl.
                    db.mCondition.GoodsID = dlg.rowData.GoodsID
                    If db.mFunctions.existByKey Then
                        Dim msg As String = "当前数据库中已存在同名的品名记录，请重新添加新的记录。"
                        MsgBox(msg, vbInformation, "信息提示")
                        dlg.Dispose()
                        Exit Sub
                    End If

                    'Check Unique of wzbm;
                    db.mCondition.fProductIndex = dlg.rowData.fProductIndex
                    If db.mFunctions.existByUnique Then
                        Dim msg As String = "编号重复，无法添加，请重新添加。"
                        MsgBox(msg, vbInformation, "信息提示")
                        dlg.Dispose()
                        Exit Sub
                    End If

                    ' Only a positive mValue counts as a successful insert; it marks _changed and
                    ' reloads so the new row appears.
                    If db.insertAndSubmit(dlg.rowData, False).mValue > 0 Then
                        _changed = True
                        Me.loadData()
                    End If
                End Using
            Catch ex As Exception
                Dim msg As String = "新增品名时有误：" & vbCr & vbCr & ex.Message
                MsgBox(msg, vbOKOnly, "信息提示")
            End Try
        End If
        dlg.Dispose()
        Me.checkControl()
    End Sub

#End Region

#Region "修改"
    Private Sub xModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xModify.Click
        If mCurrentGoods IsNot Nothing Then
            Dim dlg As New FrmGoodsBaseModify
            dlg.rowData = mCurrentGoods
            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Try
                    Using db As New ProductDBAccess()
                        db.mCondition.GoodsID = dlg.rowData.GoodsID
                        db.mCondition.fProductIndex = dlg.rowData.fProductIndex
                        ' The named count query receives both GoodsID and fProductIndex. A count
                        ' above zero is treated as the index being used by another record, and the
                        ' save is refused.
                        If db.mFunctions.getCount("checkProductIndexOnModify") > 0 Then
                            Dim msg As String = "编号重复，无法保存修改，请尝试其他编号。"
                            MsgBox(msg, vbInformation, "信息提示")
                            dlg.Dispose()
                            Exit Sub
                        End If
                        ' As with insert, only a positive mValue marks _changed and triggers a
                        ' reload.
                        If db.updateAndSubmit(dlg.rowData).mValue > 0 Then
                            _changed = True
                            Me.loadData()
                        End If
                    End Using
                Catch ex As Exception
                    Dim msg As String = "修改品名时有误：" & vbCr & vbCr & ex.Message
                    MsgBox(msg, vbOKOnly, "信息提示")
                End Try
            End If
            dlg.Dispose()
        Else
            ' With no current row no dialog opens, and the user is only told to pick a record.
            MsgBox("请选择要修改的记录.", vbInformation, "信息提示")
        End If
        Me.checkControl()
    End Sub
#End Region

    Private Sub checkControl()
        ' In picker mode the edit controls are hidden, and xSelect is enabled only while a row is
        ' current.
        If selectMode = True Then
            Me.xModify.Visible = False
            Me.xDelete.Visible = False
            Me.xAdd.Visible = False
            Me.xClass.Visible = False
            Me.xClassLab.Visible = False

            Me.xSelect.Visible = True
            Me.xSelect.Enabled = (Me.xDataGridView.CurrentRow IsNot Nothing)
        Else
            Me.xAdd.Visible = True
            Me.xClass.Visible = True
            Me.xClassLab.Visible = True

            Me.xSelect.Visible = False

            ' Modify is enabled for any current row, and Delete only when that row's State is
            ' Stop. The user-rights calls below run last on the three edit buttons.
            Me.xModify.Enabled = False
            Me.xDelete.Enabled = False
            If mCurrentGoods IsNot Nothing Then
                Me.xModify.Enabled = True
                Dim theGoods As ProductEntity = mCurrentGoods
                If theGoods.State = StatusEnum.Stop Then
                    Me.xDelete.Enabled = True
                End If
            End If

            MyHub.mBase.user.myUserRight.setControlEnable(xAdd, False)
            MyHub.mBase.user.myUserRight.setControlEnable(xModify, False)
            MyHub.mBase.user.myUserRight.setControlEnable(xDelete, False)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A cell click can move the current row, so enable states are recomputed.
    ''' </summary>
    Private Sub xDataGridView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellClick
        Me.checkControl()
    End Sub

    ''' <summary>
    ''' In picker mode a double-click sets DialogResult to OK, which closes the modal dialog.
    ''' Otherwise it opens the edit dialog only while xModify is enabled, so the row and rights
    ''' checks from checkControl guard this path too.
    ''' </summary>
    Private Sub xDataGridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDataGridView.DoubleClick
        If mCurrentGoods IsNot Nothing Then
            If selectMode = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                If Me.xModify.Enabled Then
                    Me.xModify_Click(sender, e)
                End If
            End If
        End If
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDelete.Click
        If mCurrentGoods IsNot Nothing Then
            Dim theGoods As ProductEntity = mCurrentGoods
            ' Deletion repeats the Stop-state rule that enables the Delete button, because this
            ' handler checks the row itself.
            If theGoods.State = StatusEnum.Stop Then
                Dim msg As String = "确定要删除编号为：" & theGoods.GoodsID & "　的记录吗？"
                If MsgBox(msg, MsgBoxStyle.YesNo, "信息提示") = MsgBoxResult.Yes Then
                    Try
                        ' The entity is removed from the bound list and the whole list is passed
                        ' to submit, instead of calling the database with the record's key.
                        ' _changed is set only if submit and the reload do not throw.
                        _productList.Remove(mCurrentGoods)
                        Using db As New ProductDBAccess
                            db.submit(_productList)

                            Me.loadData()
                        End Using
                        _changed = True
                    Catch ex As Exception
                        Dim msg1 As String = "删除品名时有误：" & vbCr & vbCr & ex.Message
                        MsgBox(msg1, vbOKOnly, "信息提示")
                    End Try
                End If
            Else
                MsgBox("当前状态不允许删除,请把状态改为暂停使用以后，再删除。", vbInformation, "信息提示")
            End If
        Else
            MsgBox("请选择要删除的记录.", vbInformation, "信息提示")
        End If
        Me.checkControl()
    End Sub


    Private Sub xDataGridView_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView.DataBindingComplete

        ' Display columns are filled only for Reset, ItemAdded, ItemChanged and ItemMoved. For
        ' each row, the state and class cell texts are parsed by Enum.Parse and replaced with
        ' display text. The hex color text is parsed in base 16 as an ARGB integer: "FFFF0000"
        ' gives -65536, which is opaque red, while a six-digit "FF0000" leaves alpha at zero.
        If e.ListChangedType = ComponentModel.ListChangedType.Reset OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemChanged OrElse e.ListChangedType = ComponentModel.ListChangedType.ItemMoved Then
            Dim aStatus As StatusEnum
            Dim aGoodsType As EnumProductClass
            Dim loader = New ClsLoadSelect(Of ListControl)()
            Try
                For i As Integer = 0 To xDataGridView.Rows.Count - 1
                    Dim cell As String = xDataGridView.Rows(i).Cells(Me.xColumnState.Index).Value.ToString
                    aStatus = CType([Enum].Parse(GetType(StatusEnum), cell), StatusEnum)
                    xDataGridView.Rows(i).Cells(Me.xColumnStateString.Index).Value = EnumProvider.getBaseDataStateText(aStatus)

                    Dim cell1 As String = xDataGridView.Rows(i).Cells(Me.xColumnGoodsType.Index).Value.ToString
                    aGoodsType = CType([Enum].Parse(GetType(EnumProductClass), cell1), EnumProductClass)
                    xDataGridView.Rows(i).Cells(Me.xColumnGoodsTypeString.Index).Value = EnumProvider.getProductClassString(aGoodsType)

                    Dim aColor As String = xDataGridView.Rows(i).Cells(Me.xColumnfShowColor.Index).Value.ToString
                    Dim MyColor As Integer = Convert.ToInt32(aColor, 16)
                    xDataGridView.Rows(i).Cells(Me.xColumnColor.Index).Style.BackColor = System.Drawing.Color.FromArgb(MyColor)
                Next
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSelect.Click

        ' OK is set only when a row is current; the caller then reads the ID through mSelectValue.
        If Me.xDataGridView.CurrentRow IsNot Nothing Then
            Dim goodsID As String = CType(Me.xDataGridView.CurrentRow.Cells(Me.GoodsIDDataGridViewTextBoxColumn.Index).Value, String)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Public ReadOnly Property mSelectRow() As System.Data.DataRow Implements IFormSelect.mSelectRow
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property mSelectValue() As Object Implements IFormSelect.mSelectValue
        Get
            ' The current row's GoodsID is read after the dialog closes, and is Nothing when no
            ' row is current.
            If mCurrentGoods IsNot Nothing Then
                Return mCurrentGoods.GoodsID
            End If
            Return Nothing
        End Get
    End Property

    Public Sub showSelectDialog() Implements IFormSelect.showSelectDialog
        ' selectMode must be set before ShowDialog so loading and checkControl see picker mode;
        ' ShowDialog then blocks until the dialog closes.
        Me.selectMode = True
        Me.ShowDialog()
    End Sub
End Class
