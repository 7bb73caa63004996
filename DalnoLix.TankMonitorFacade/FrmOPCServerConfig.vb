' Edits the mappings that publish tank and gauge readings as OPC server tags, and the switch that
' turns the OPC server on. run loads every stored mapping into mConfigList and builds a tree with
' tanks at the top level and their gauges beneath. Choosing a node binds the field picker to the
' OPC-exportable properties of that object's data type, and showList filters mConfigList into
' mCurrentViewList for the virtual-mode grid. Grid events read and write the mCurrentViewList
' items, add validated rows to mConfigList and mark deletions, so nothing is stored until saveData
' submits mConfigList through _DA.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Entity
Imports Lorvinix.Helper
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.TankMonitor


Public Class FrmOPCServerConfig
    Implements IRunControl
    ''' <summary>
    ''' Every mapping loaded by run plus rows added or copied since; deleted items stay here with a
    ''' Deleted row state until submit, so submitRequird reflects all pending changes.
    ''' </summary>
    Public mConfigList As DBList(Of ETConfigOPCServer)
    ''' <summary>
    ''' Non-deleted mappings of the selected tree node only, rebuilt by showList; grid row N shows
    ''' item N, and Nothing means no node is selected.
    ''' </summary>
    Public mCurrentViewList As DBList(Of ETConfigOPCServer)
    ''' <summary>
    ''' Data access object created in run, used by saveData to submit mConfigList, and released in
    ''' disposeMe.
    ''' </summary>
    Private _DA As DAConfigOPCServer
    Public mOPCModuleType As ExtendModuleEnum = ExtendModuleEnum.TankMonitorFacade
    ''' <summary>
    ''' DataKey of the selected tree node; Guid.Empty means nothing is selected, which keeps the
    ''' grid, Delete and Copy unavailable.
    ''' </summary>
    Private mObjectGID As Guid = Guid.Empty
    ''' <summary>
    ''' Tank for tree level 0 and gauge for level 1; new rows and createTagName use it to pick how
    ''' the tag name is built.
    ''' </summary>
    Private mObjectType As EMObjectType
    ''' <summary>
    ''' Grid row last entered, or -1 after showList resets the grid; delete actions check it against
    ''' mCurrentViewList.Count before indexing.
    ''' </summary>
    Private _CurrentRowIndex As Integer = -1
    ''' <summary>
    ''' All public properties of the data type last passed to bindField.
    ''' </summary>
    Dim _propertyList() As System.Reflection.PropertyInfo
    ''' <summary>
    ''' Only the properties whose ExportDataAttribute includes the OPC protocol flag, keyed by
    ''' property name; field names outside it get an empty data type and use their own name as tag
    ''' suffix.
    ''' </summary>
    Dim _propertyDict As New Dictionary(Of String, Reflection.PropertyInfo)
    ''' <summary>
    ''' Set by saveData once a setting or list is written; FormClosed turns it into an OK or Cancel
    ''' dialog result.
    ''' </summary>
    Dim _haveModifyed As Boolean = False
    ''' <summary>
    ''' The caller reads DialogResult after close to learn whether any save happened during the
    ''' session.
    ''' </summary>
    Private Sub FrmOPCServerConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.disposeMe()
        If _haveModifyed Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    ''' <summary>
    ''' When the stored setting has the server enabled, a dirty grid row is committed first so its
    ''' changes count toward submitRequird before the unsaved-data prompt; answering No cancels
    ''' closing.
    ''' </summary>
    Private Sub FrmOPCServerConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MyHub.mMain.mProperty.mOPCServerEnable Then
            If Me.xDataGridView.IsCurrentRowDirty Then
                Me.xDataGridView.EndEdit()
                Me.xAdvTree.Focus()
            End If
            If Me.mConfigList.submitRequird Then
                If MsgBox(My.Resources.rConfirmExitWhenNotSaveData, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Else
            ' With the server stored as disabled the grid cannot hold edits, so only a changed
            ' enable switch counts as unsaved.
            If MyHub.mMain.mProperty.mOPCServerEnable <> Me.xOPCServerEnable.Value Then
                If MsgBox(My.Resources.rConfirmExitWhenNotSaveSetting, MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' mLoaded is set after run, so ValueChanged events raised while run sets up the switch skip
    ''' the ribbon refresh and checkControl; run calls checkControl itself at the end.
    ''' </summary>
    Private Sub FrmOPCServerConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.run()
        Me.mLoaded = True
    End Sub
    ''' <summary>
    ''' Recomputes the toolbar state from scratch: every button starts disabled and is re-enabled
    ''' only by the checks below.
    ''' </summary>
    Private Sub checkControl()
        Me.xDeleteItem.Enabled = False
        Me.xSave.Enabled = False
        Me.xDelete.Enabled = False
        Me.xCopy.Enabled = False
        MyHub.mBase.mUserManager.disableIfNoRight(Me.xOPCServerEnable, True)
        ' A changed enable switch is always savable; the grid-related buttons then stay off until
        ' the new setting is saved.
        If MyHub.mMain.mProperty.mOPCServerEnable <> Me.xOPCServerEnable.Value Then
            Me.xSave.Enabled = True
        Else
            If Me.xOPCServerEnable.Value Then
                If Me.mConfigList.submitRequird OrElse Me.xDataGridView.IsCurrentRowDirty OrElse Me.xOPCServerEnable.Value <> MyHub.mMain.mProperty.mOPCServerEnable Then
                    Me.xSave.Enabled = True
                End If
                ' Delete Item needs a real data row: the grid's new-row line sits at index
                ' mCurrentViewList.Count and has no item behind it.
                If Me.mCurrentViewList IsNot Nothing AndAlso Me.mCurrentViewList.Count > 0 AndAlso Me._CurrentRowIndex <> Me.xDataGridView.NewRowIndex AndAlso Me._CurrentRowIndex >= 0 AndAlso Me._CurrentRowIndex < Me.mCurrentViewList.Count Then
                    Me.xDeleteItem.Enabled = True
                End If
                ' Delete and Copy act on the whole selected tank or gauge, so they only need a
                ' selected node.
                If Me.mObjectGID <> Guid.Empty Then
                    Me.xDelete.Enabled = True
                    Me.xCopy.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the field refreshes the row's data type cell and regenerates its tag from the new
    ''' field.
    ''' </summary>
    Private Sub xDataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.CellEndEdit
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mCurrentViewList.Count Then
            If e.ColumnIndex = Me.xColumnFieldName.Index Then
                Me.setFieldInfo(Me.xDataGridView.Rows(e.RowIndex), Nothing)
                Me.createTagName(e.RowIndex)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Row-index overload: resolves the grid row to its mCurrentViewList item, ignoring the new-row
    ''' line and out-of-range indexes.
    ''' </summary>
    Private Sub createTagName(ByVal pRowIndex As Integer)
        If pRowIndex >= 0 AndAlso pRowIndex < Me.xDataGridView.Rows.Count AndAlso pRowIndex < Me.mCurrentViewList.Count Then
            Dim mData As ETConfigOPCServer = Me.mCurrentViewList(pRowIndex)
            Me.createTagName(mData)
        End If
    End Sub
    ''' <summary>
    ''' Writes fOPCTagName from the object's names and the field's tag suffix; for a gauge the form
    ''' is tank name, underscore, meter address, dot, suffix, for a tank it is tank name, dot,
    ''' suffix. Example: gauge at meter address 3 on tank T1 with field Level and no OPC tag text
    ''' gives T1_3.Level. Nothing changes when the field is empty or the object is not found.
    ''' </summary>
    Private Sub createTagName(ByVal pItem As ETConfigOPCServer)
        Dim mObjGID As Guid = pItem.fObjectGID
        Dim fieldName As String = pItem.fFieldName
        If Not String.IsNullOrEmpty(fieldName) Then
            If pItem.fObjectType = EMObjectType.gauge Then
                ''rGauge
                Using mDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
                    mDA.mCondition.fGID = pItem.fObjectGID
                    ' The key condition was set through fGID above, so the empty argument adds no
                    ' further filter here.
                    Dim mGauge As DalnoLix.Entity.TM_Gauge_Config = mDA.mFunctions.getOneByKey("")
                    If mGauge IsNot Nothing Then
                        Using mTankDa As New Config_TankDBAccess
                            mTankDa.mCondition.fGID = mGauge.fTankGID
                            Dim mTank As DalnoLix.Entity.Config_Tank = mTankDa.mFunctions.getOneByKey("")
                            If mTank IsNot Nothing Then
                                ' The tank name becomes the prefix; if the tank lookup finds
                                ' nothing, the concatenation below starts from whatever
                                ' fOPCTagName already held.
                                pItem.fOPCTagName = mTank.fTankName
                            End If
                        End Using
                        pItem.fOPCTagName = pItem.fOPCTagName & "_" & mGauge.fMeterAddress & "." & Me.getOPCDefaultTagName(fieldName)
                    End If
                End Using
            ElseIf pItem.fObjectType = EMObjectType.tank Then
                Using mTankDa As New Config_TankDBAccess
                    mTankDa.mCondition.fGID = pItem.fObjectGID
                    Dim mTank As DalnoLix.Entity.Config_Tank = mTankDa.mFunctions.getOneByKey("")
                    If mTank IsNot Nothing Then
                        pItem.fOPCTagName = mTank.fTankName & "." & Me.getOPCDefaultTagName(fieldName)
                    End If
                End Using
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the tag suffix for a field: the ExportDataAttribute's mOPCTagName when set,
    ''' otherwise the field name itself, and an empty string for an empty field.
    ''' </summary>
    Private Function getOPCDefaultTagName(ByVal pFieldName As String) As String
        If String.IsNullOrEmpty(pFieldName) Then
            Return ""
        ElseIf Me._propertyDict.ContainsKey(pFieldName) Then ''Entity.ExportDataAttribute
            Dim mAttr As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(Me._propertyDict.Item(pFieldName), GetType(Entity.ExportDataAttribute))
            If String.IsNullOrEmpty(mAttr.mOPCTagName) Then
                Return pFieldName
            Else
                Return mAttr.mOPCTagName
            End If
        Else
            Return pFieldName
        End If
    End Function

    ''' <summary>
    ''' Virtual-mode read: the grid holds no values, so each painted cell is answered from
    ''' mCurrentViewList by column; mHalt and a hidden grid suppress answers while the list is being
    ''' rebuilt.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        ' Mono's grid also asks for the values of its new-row line, which it paints before a tank or
        ' gauge is selected and the view list exists.
        If Not Me.mHalt AndAlso Me.xDataGridView.Visible AndAlso Me.mCurrentViewList IsNot Nothing Then
            If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mCurrentViewList.Count Then
                With Me.mCurrentViewList
                    If e.ColumnIndex = Me.xColumnDataType.Index Then
                        e.Value = .Item(e.RowIndex).fDataType
                    ElseIf e.ColumnIndex = Me.xColumnFieldName.Index Then
                        e.Value = .Item(e.RowIndex).fFieldName
                    ElseIf e.ColumnIndex = Me.xColumnfRemark.Index Then
                        e.Value = .Item(e.RowIndex).fRemark
                    ElseIf e.ColumnIndex = Me.xColumnUnitAdjust.Index Then
                        e.Value = .Item(e.RowIndex).fUnitAdjust
                    ElseIf e.ColumnIndex = Me.xColumnOPCTag.Index Then
                        e.Value = .Item(e.RowIndex).fOPCTagName
                    End If
                End With
            End If
        End If

    End Sub
    ''' <summary>
    ''' Virtual-mode write: an edited cell value goes straight into its mCurrentViewList item inside
    ''' beginEdit and endEdit(True).
    ''' </summary>
    Private Sub xDataGridView_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValuePushed
        If Not Me.mHalt Then
            If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mCurrentViewList.Count Then
                Dim mItem As ETConfigOPCServer = Me.mCurrentViewList(e.RowIndex)
                Try
                    With mItem
                        .beginEdit()
                        If e.ColumnIndex = Me.xColumnDataType.Index Then
                            mItem.fDataType = e.Value
                        ElseIf e.ColumnIndex = Me.xColumnFieldName.Index Then
                            mItem.fFieldName = e.Value
                        ElseIf e.ColumnIndex = Me.xColumnfRemark.Index Then
                            mItem.fRemark = e.Value
                        ElseIf e.ColumnIndex = Me.xColumnUnitAdjust.Index Then
                            mItem.fUnitAdjust = e.Value
                        ElseIf e.ColumnIndex = Me.xColumnOPCTag.Index Then
                            mItem.fOPCTagName = e.Value
                        End If
                    End With
                Catch ex As Exception
                    ' A failed assignment is only logged; the modify stamp and endEdit below still
                    ' run so the item never stays in edit mode.
                    MyHub.mBase.mDebugLog.writerError(Me, ex)
                End Try
                With mItem
                    .fModifyUser = MyHub.mBase.mUserName
                    .fModifyTime = Now()
                    .endEdit(True)
                End With
                ' The item is now changed, which can make Save available.
                Me.checkControl()
            End If

        End If
    End Sub

    ''xColumnFieldName, xColumnDataType, xColumnOPCTag, xColumnUnitAdjust, xColumnfRemark
    Private Sub xDataGridView1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView.DataBindingComplete
        ' Only a full reset of the bound rows needs every data type cell recomputed.
        If e.ListChangedType = ComponentModel.ListChangedType.Reset Then
            For Each mRow As DataGridViewRow In Me.xDataGridView.Rows
                Me.setFieldInfo(mRow, Nothing)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets the data type cell from the field name, read from the field cell when none is passed;
    ''' an empty field leaves the cell untouched and a field not in _propertyDict clears it. In
    ''' virtual mode this cell assignment is pushed back to the item through CellValuePushed.
    ''' </summary>
    Private Sub setFieldInfo(ByVal pRow As DataGridViewRow, ByVal pFieldName As String)
        If String.IsNullOrEmpty(pFieldName) Then
            pFieldName = pRow.Cells.Item(Me.xColumnFieldName.Index).Value
        End If
        If Not String.IsNullOrEmpty(pFieldName) Then
            If Me._propertyDict.ContainsKey(pFieldName) Then
                Dim mTypeStr As String = DataTypeAgent.getFieldTypeName(Me._propertyDict.Item(pFieldName).PropertyType)
                pRow.Cells.Item(Me.xColumnDataType.Index).Value = mTypeStr
            Else
                pRow.Cells.Item(Me.xColumnDataType.Index).Value = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as setFieldInfo but returns the type name instead of writing a cell, for items
    ''' that have no grid row yet.
    ''' </summary>
    Private Function getFieldType(ByVal pFieldName As String) As String
        If String.IsNullOrEmpty(pFieldName) Then
            Return ""
        ElseIf Me._propertyDict.ContainsKey(pFieldName) Then
            Return DataTypeAgent.getFieldTypeName(Me._propertyDict.Item(pFieldName).PropertyType)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' A field value the combo list does not contain, such as a field of another data type, is
    ''' reset to the first field of the current list and a help message is shown; other errors show
    ''' their exception text.
    ''' </summary>
    Private Sub xDataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridView.DataError
        MyHub.mBase.mDebugLog.writerError(sender, e.Exception)
        If e.ColumnIndex = Me.xColumnFieldName.Index Then
            Dim mCell As DataGridViewComboBoxCell = Me.xDataGridView.Rows(e.RowIndex).Cells.Item(Me.xColumnFieldName.Index)
            mCell.Value = Me._fieldList.Item(0).mValue
            Me.xHelp.Text = My.Resources.rTargetFieldNotExist
        Else
            Me.xHelp.Text = e.Exception.Message
        End If
    End Sub
    ''' <summary>
    ''' Display text and property name pairs bound to the field column; item 0 is the default field
    ''' for new rows and the fallback in DataError.
    ''' </summary>
    Private _fieldList As New List(Of ValueObject(Of String))
    ''' <summary>
    ''' Holds the first _fieldList entry after each bindField that produced any fields.
    ''' </summary>
    Private _defaultFieldName As ValueObject(Of String)
    ''' <summary>
    ''' Creates the item behind the grid's new-row line and adds it to mCurrentViewList only; it
    ''' reaches mConfigList after RowValidated.
    ''' </summary>
    Private Sub xDataGridView_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles xDataGridView.NewRowNeeded
        If Me.mCurrentViewList IsNot Nothing Then
            Dim mNewDataInfo As ETConfigOPCServer
            If Me.mCurrentViewList.Count > 0 Then
                ' When rows exist, the last one is cloned so the new row inherits its object,
                ' module and unit factor, with field reset to the default and tag and remark
                ' cleared.
                mNewDataInfo = CType(Me.mCurrentViewList(Me.mCurrentViewList.Count - 1).Clone, ETConfigOPCServer)
                With mNewDataInfo
                    .fFieldName = Me._fieldList.Item(0).mValue
                    .fDataType = Me.getFieldType(.fFieldName)
                    .fOPCTagName = ""
                    .fRemark = ""
                End With
            Else
                ' The first mapping of an object is built from scratch with unit factor 1 and a
                ' tag derived from the default field.
                mNewDataInfo = New ETConfigOPCServer
                With mNewDataInfo
                    .fOPCModule = ExtendModuleEnum.TankMonitorFacade
                    .fCreateUser = MyHub.mBase.mUserName
                    .fCreateTime = Now()
                    .fModifyUser = MyHub.mBase.mUserName
                    .fModifyTime = Now()
                    .fFieldName = Me._fieldList.Item(0).mValue
                    .fDataType = Me.getFieldType(.fFieldName)
                    .fObjectGID = Me.mObjectGID
                    .fObjectType = Me.mObjectType
                    .fRemark = ""
                    .fUnitAdjust = 1
                    Me.createTagName(mNewDataInfo)
                End With
            End If

            ' Both branches need a new key; a clone would otherwise share the GID of the row it
            ' came from.
            mNewDataInfo.fGID = Guid.NewGuid
            Me.mCurrentViewList.Add(mNewDataInfo)
            Me.checkControl()
        End If
    End Sub

    Private Sub xDataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.RowEnter
        Me._CurrentRowIndex = e.RowIndex
        Me.checkControl()
    End Sub
    ''' <summary>
    ''' After a row passes validation, a Detached item is dropped from the view, and a changed item
    ''' that mConfigList lacks is appended so the next submit includes it.
    ''' </summary>
    Private Sub xDataGridView_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles xDataGridView.RowValidated
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mCurrentViewList.Count AndAlso Me.xDataGridView.Visible Then
            Dim mItem As ETConfigOPCServer = Me.mCurrentViewList(e.RowIndex)
            With mItem
                If mItem.mRowState = DataRowState.Detached Then
                    Me.mCurrentViewList.Remove(mItem)
                Else
                    If mItem.mRowState <> DataRowState.Unchanged AndAlso (.mRowState <> DataRowState.Deleted) Then
                        If Not Me.mConfigList.Contains(mItem) Then
                            Me.mConfigList.Add(mItem)
                        End If
                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Checks only dirty rows of live, changed items: a field must be chosen, and the tag name must
    ''' not match any non-deleted mapping with another GID in mConfigList, for any object. Setting
    ''' e.Cancel keeps the user on the row.
    ''' </summary>
    Private Sub xDataGridView_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles xDataGridView.RowValidating
        If e.RowIndex >= 0 AndAlso e.RowIndex < Me.mCurrentViewList.Count AndAlso Me.xDataGridView.Visible Then
            Dim mItem As ETConfigOPCServer = Me.mCurrentViewList(e.RowIndex)
            With mItem
                If mItem.mRowState <> DataRowState.Detached AndAlso mItem.mRowState <> DataRowState.Unchanged AndAlso mItem.mRowState <> DataRowState.Deleted AndAlso Me.xDataGridView.IsCurrentRowDirty Then
                    If String.IsNullOrEmpty(mItem.fFieldName) Then
                        MsgBox(My.Resources.rNeedSelectOutputItem, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                        e.Cancel = True
                        Exit Sub
                    Else
                        If Me.mConfigList.Exists(Function(p1 As ETConfigOPCServer) As Boolean
                                                     Return (p1.fOPCTagName = mItem.fOPCTagName AndAlso p1.fGID <> mItem.fGID AndAlso p1.mRowState <> DataRowState.Deleted)
                                                 End Function) Then
                            MsgBox(My.Resources.rItemNameOccupied, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                            e.Cancel = True
                        End If
                    End If
                End If
            End With
        End If
    End Sub


    Private Sub xDataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xDataGridView.SelectionChanged
        checkControl()
    End Sub

#Region "save data"
    ''' <summary>
    ''' Marks each selected data row deleted, skipping the new-row line, then rebuilds the view,
    ''' which leaves deleted items out; failures of individual rows are ignored.
    ''' </summary>
    Private Sub xToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDeleteItem.Click
        If Me._CurrentRowIndex >= 0 AndAlso Me._CurrentRowIndex < Me.mCurrentViewList.Count AndAlso Me.xDataGridView.CurrentRow IsNot Nothing AndAlso Me.xDataGridView.SelectedRows.Count <> 0 Then
            If MsgBox(My.Resources.rConfirmDeleSelectedRecord, MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                For Each mRow As DataGridViewRow In Me.xDataGridView.SelectedRows
                    If Not mRow.IsNewRow AndAlso mRow.Index >= 0 AndAlso mRow.Index < Me.mCurrentViewList.Count Then
                        Try
                            Me.mCurrentViewList(mRow.Index).setDelete()
                        Catch ex As Exception

                        End Try
                    End If
                Next
                Me.showList()
                Me.checkControl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the enable switch first, writing the property and a start or close user log entry,
    ''' then commits any dirty grid row and submits mConfigList only when it has pending changes.
    ''' Each write sets _haveModifyed.
    ''' </summary>
    Private Sub saveData()
        If MyHub.mMain.mProperty.mOPCServerEnable <> Me.xOPCServerEnable.Value Then
            MyHub.mMain.mProperty.mOPCServerEnable = Me.xOPCServerEnable.Value
            MyHub.mMain.mProperty.save(Nothing)
            If MyHub.mMain.mProperty.mOPCServerEnable Then
                MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitorFacade, String.Format(My.Resources.rStartFmt, "OPC Server"))
            Else
                MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.TankMonitorFacade, String.Format(My.Resources.rCloseFmt, "OPC Server"))
            End If
            Me._haveModifyed = True
        End If
        If Me.xDataGridView.IsCurrentRowDirty Then
            ' Moving focus to the tree after EndEdit makes the grid leave the row, so its
            ' validation events run and a new row is added to mConfigList before submitRequird is
            ' checked.
            Me.xDataGridView.EndEdit()
            Me.xAdvTree.Focus()
        End If
        If Me.mConfigList.submitRequird Then
            Me._DA.submit(Me.mConfigList, "")
            Me._haveModifyed = True
        End If
        Me.checkControl()
    End Sub
    ''' <summary>
    ''' Any exception from saving is logged and shown; the partial state is left as it is.
    ''' </summary>
    Private Sub xToolStripButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSave.Click
        Try
            Me.saveData()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        End Try

    End Sub
#End Region

    Private Sub xToolStripButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Marks every mapping in mConfigList whose object GID equals the selected node's key as
    ''' deleted, then refreshes the view; the change is stored only on Save.
    ''' </summary>
    Private Sub xDeleteTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xDelete.Click
        If Me.xAdvTree.SelectedNode IsNot Nothing Then
            Dim mNode As DevComponents.AdvTree.Node = Me.xAdvTree.SelectedNode
            Dim mGID As Guid = mNode.DataKey
            If MsgBox(My.Resources.rsDeleteOPCTank, MsgBoxStyle.YesNo, Application.ProductName) <> MsgBoxResult.No Then
                Dim mItemlist As List(Of ETConfigOPCServer) = Me.mConfigList.FindAll(Function(p As ETConfigOPCServer) As Boolean
                                                                                         Return p.fObjectGID = mGID
                                                                                     End Function)
                For Each mItem As ETConfigOPCServer In mItemlist
                    mItem.setDelete()
                Next
                Me.showList()
            End If

        End If
    End Sub

    Private Sub bindControl()
        Me.bindUnitAdjust()
    End Sub
    ''' <summary>
    ''' Offers the unit factors as powers of ten from 0.0001 to 10000, nine entries in all, each
    ''' shown as text and stored as a Double.
    ''' </summary>
    Private Sub bindUnitAdjust()
        Dim mList As New List(Of ValueObject(Of Double))
        mList.Add(New ValueObject(Of Double)("0.0001", 0.0001))
        mList.Add(New ValueObject(Of Double)("0.001", 0.001))
        mList.Add(New ValueObject(Of Double)("0.01", 0.01))
        mList.Add(New ValueObject(Of Double)("0.1", 0.1))
        mList.Add(New ValueObject(Of Double)("1", 1))
        mList.Add(New ValueObject(Of Double)("10", 10))
        mList.Add(New ValueObject(Of Double)("100", 100))
        mList.Add(New ValueObject(Of Double)("1000", 1000))
        mList.Add(New ValueObject(Of Double)("10000", 10000))
        'xColumnUnitAdjust
        Me.xColumnUnitAdjust.DisplayMember = "mText"
        Me.xColumnUnitAdjust.ValueMember = "mValue"
        Me.xColumnUnitAdjust.DataSource = mList
    End Sub

#Region "bind tree"
    ''' <summary>
    ''' Builds the tree from all tanks and all gauges: each tank node holds the gauges whose
    ''' fTankGID matches its GID, so gauges of an unlisted tank do not appear. Level 0 and level 1
    ''' therefore mean tank and gauge in xAdvTree_SelectedIndexChanged.
    ''' </summary>
    Private Sub loadTreeData()
        Dim mTankList As DBList(Of Entity.Config_Tank)
        Dim mList As DBList(Of TM_Gauge_Config)
        Using mTankDA As New Config_TankDBAccess
            mTankList = mTankDA.mFunctions.getAllDBList("")
        End Using
        Using mDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            mList = mDA.mFunctions.getAllDBList("")
        End Using
        Me.xAdvTree.Nodes.Clear()
        If mTankList IsNot Nothing AndAlso mTankList.Count > 0 Then
            Dim mGaugeNodeList As List(Of DevComponents.AdvTree.Node)
            For Each mTank As Entity.Config_Tank In mTankList
                Dim mTankGID As Guid = mTank.fGID
                Dim mGaugeList As List(Of TM_Gauge_Config) = mList.Where(Function(p As TM_Gauge_Config) As Boolean
                                                                             Return p.fTankGID = mTankGID
                                                                         End Function).ToList
                mGaugeNodeList = New List(Of DevComponents.AdvTree.Node)
                If mGaugeList IsNot Nothing AndAlso mGaugeList.Count > 0 Then
                    For Each mGauge As Entity.TM_Gauge_Config In mGaugeList
                        Dim mGaugeNode As New DevComponents.AdvTree.Node
                        mGaugeNode.Text = mGauge.fGaugeName
                        mGaugeNode.DataKey = mGauge.fGID
                        mGaugeNode.Image = My.Resources.rMeter_16
                        mGaugeNode.Style = Me.xElementStyleGauge
                        mGaugeNode.Selectable = True
                        mGaugeNodeList.Add(mGaugeNode)
                    Next
                End If
                Dim mNode As New DevComponents.AdvTree.Node

                mNode.Text = mTank.fTankName
                mNode.DataKey = mTankGID
                mNode.Image = My.Resources.rTank_24
                mNode.Style = Me.xElementStyleGauge
                mNode.Selectable = True
                mNode.Expand()
                mNode.Nodes.AddRange(mGaugeNodeList.ToArray)

                Me.xAdvTree.Nodes.Add(mNode)
            Next
        End If
        ' The first tank is selected so the form opens with a mapping list shown when any tank
        ' exists.
        If Me.xAdvTree.Nodes.Count > 0 Then
            Me.xAdvTree.SelectedNode = Me.xAdvTree.Nodes.Item(0)
        End If

    End Sub
#End Region
#Region "interface IStatusControl"
#Region "Property"
    Property mLoaded() As Boolean Implements IRunControl.mLoaded

    Sub bindEvent() Implements IRunControl.bindEvent
    End Sub

    Sub breakEvent() Implements IRunControl.breakEvent

    End Sub
#End Region

    ''' <summary>
    ''' Releases only the data access object; called from FormClosed.
    ''' </summary>
    Sub disposeMe() Implements IRunControl.disposeMe
        If Me._DA IsNot Nothing Then
            Me._DA.Dispose()
            Me._DA = Nothing
        End If

    End Sub
    Private _mHalt As Boolean
    ''' <summary>
    ''' While True, virtual-mode reads and writes of the grid are ignored.
    ''' </summary>
    Property mHalt() As Boolean Implements IRunControl.mHalt
        Get
            Return Me._mHalt
        End Get
        Set(ByVal value As Boolean)
            Me._mHalt = value
        End Set
    End Property


    ''' <summary>
    ''' Order matters: the enable switch is set up first, then mConfigList is loaded before the
    ''' tree, because tree selection leads into showList, which filters mConfigList.
    ''' </summary>
    Sub run() Implements IRunControl.run
        ' When the switch already holds the stored value, ValueChanged is called directly with a
        ' code source so the grid and toolbar visibility are still applied.
        If Me.xOPCServerEnable.Value = MyHub.mMain.mProperty.mOPCServerEnable Then
            Me.xOPCServerEnable_ValueChanged(Me, New DevComponents.DotNetBar.Events.EventSourceArgs(DevComponents.DotNetBar.eEventSource.Code))
        Else
            Me.xOPCServerEnable.Value = MyHub.mMain.mProperty.mOPCServerEnable
        End If

        Me._DA = New DAConfigOPCServer
        Me.mConfigList = Me._DA.getTMList
        Me.bindControl()

        Me.loadTreeData()
        Me.checkControl()
    End Sub

#End Region

    ''' <summary>
    ''' Selecting a node rebinds the field list to that object's data type and rebuilds the view;
    ''' the grid is hidden meanwhile so cell requests stop until showList shows it again.
    ''' </summary>
    Private Sub xAdvTree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xAdvTree.SelectedIndexChanged
        If Me.xAdvTree.SelectedNode Is Nothing Then
            Me.xDataGridView.AllowUserToAddRows = False
            Me.mCurrentViewList = Nothing
            Me.mObjectGID = Guid.Empty
        Else
            With Me.xAdvTree.SelectedNode
                Me.mObjectGID = .DataKey
                Me.xDataGridView.Visible = False
                ' Tank nodes always use TankData fields; gauge nodes pick their data type from the
                ' stored gauge type.
                If .Level = 0 Then
                    Me.mObjectType = EMObjectType.tank
                    Me.bindField(GetType(DalnoLix.TankMonitor.TankData), False)
                ElseIf .Level = 1 Then
                    Me.mObjectType = EMObjectType.gauge
                    Me.bindGaugeFieldByGID(Me.mObjectGID)
                End If
                Me.showList()
            End With
        End If
        Me.checkControl()
    End Sub

    ''' <summary>
    ''' Fills _propertyDict and _fieldList with readable properties whose ExportDataAttribute
    ''' includes the OPC flag; display text comes from the ExportDataAttribute text, else the
    ''' DisplayName, else the unknown text. With pSaveCached True the new fields are appended to the
    ''' existing list.
    ''' </summary>
    Private Sub bindField(ByVal pType As Type, Optional ByVal pSaveCached As Boolean = False)
        Me._propertyList = pType.GetProperties
        ' A type without properties returns before anything is cleared, leaving the previous field
        ' list bound.
        If Me._propertyList.Length = 0 Then
            Exit Sub
        End If
        Dim mText As String = My.Resources.rsUnknow
        Me._propertyDict.Clear()
        If Not pSaveCached Then
            Me._fieldList.Clear()
        End If
        For Each mItem In Me._propertyList
            If mItem.CanRead Then
                mText = My.Resources.rsUnknow
                If mItem.IsDefined(GetType(ComponentModel.DisplayNameAttribute), True) Then
                    Dim mAttr As ComponentModel.DisplayNameAttribute = System.Attribute.GetCustomAttribute(mItem, GetType(ComponentModel.DisplayNameAttribute))
                    If mAttr IsNot Nothing Then
                        mText = mAttr.DisplayName
                    End If
                End If

                If mItem.IsDefined(GetType(Entity.ExportDataAttribute), True) Then
                    Dim mAttr As Entity.ExportDataAttribute = System.Attribute.GetCustomAttribute(mItem, GetType(Entity.ExportDataAttribute))
                    If mAttr IsNot Nothing Then
                        ' The protocol support value is a bit set, so a non-zero AND with the OPC
                        ' bit means OPC export is allowed.
                        If (mAttr.mExportProtocolSupportType And DalnoLix.Entity.EMExportProtocolType.opc) > 0 Then
                            If Not String.IsNullOrEmpty(mAttr.mText) Then
                                mText = mAttr.mText
                            End If
                            Me._propertyDict.Add(mItem.Name, mItem)
                            Me._fieldList.Add(New ValueObject(Of String)(mText, mItem.Name))
                        End If
                    End If

                End If
            End If
        Next
        Me.xColumnFieldName.DisplayMember = "mText"
        Me.xColumnFieldName.ValueMember = "mValue"
        Me.xColumnFieldName.DataSource = Me._fieldList
        If Me._fieldList.Count > 0 Then
            Me._defaultFieldName = Me._fieldList(0)
        End If
    End Sub
    ''' <summary>
    ''' Chart and DDE gauges share one data type; gauge types not listed leave the field list from
    ''' the previous selection in place.
    ''' </summary>
    Private Sub bindGaugeFieldByGID(ByVal pGaugeGID As Guid)
        Using mDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            mDA.mCondition.mGID = pGaugeGID
            Dim mGauge As Entity.TM_Gauge_Config = mDA.mFunctions.getOneByKey("")
            If mGauge IsNot Nothing Then
                Select Case mGauge.fGaugeType
                    Case ShareModule.EnumGaugeClass.eChartGauge, ShareModule.EnumGaugeClass.eDDE
                        Me.bindField(GetType(GaugeData))
                    Case ShareModule.EnumGaugeClass.eH3500
                        Me.bindField(GetType(GaugeLTDData))
                    Case ShareModule.EnumGaugeClass.eGaugePlus
                        Me.bindField(GetType(GaugePLusData))
                End Select

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds the view for the selected object: the grid is emptied and refreshed first, adding
    ''' is enabled only while the stored setting has the server on, then mCurrentViewList is
    ''' refiltered from mConfigList.
    ''' </summary>
    Private Sub showList()
        If Me.mObjectGID <> Guid.Empty Then
            With Me.xDataGridView
                Me._CurrentRowIndex = -1
                Me.xDataGridView.Visible = False
                .AllowUserToAddRows = False
                .RowCount = 0
                .Refresh()
                If MyHub.mMain.mProperty.mOPCServerEnable Then
                    .AllowUserToAddRows = True
                    .ReadOnly = False
                End If
            End With

            ' Detached items are purged from the master list only when the previous view had rows.
            If Me.mCurrentViewList IsNot Nothing AndAlso Me.mCurrentViewList.Count > 0 Then
                Me.mConfigList.RemoveAll(Function(p As ETConfigOPCServer) As Boolean
                                             Return p.mRowState = DataRowState.Detached
                                         End Function)
            End If
            Me.mCurrentViewList = New DBList(Of ETConfigOPCServer)(Me.mConfigList.Where(Function(p1 As ETConfigOPCServer) As Boolean
                                                                                            Return p1.fObjectGID = Me.mObjectGID AndAlso p1.mRowState <> DataRowState.Deleted
                                                                                        End Function))
            If Me.mCurrentViewList IsNot Nothing Then
                ' One extra row is reserved for the new-row line when adding is allowed. Example:
                ' 3 mappings with adding on gives RowCount 4, and index 3 has no item.
                Me.xDataGridView.RowCount = Me.mCurrentViewList.Count + IIf(Me.xDataGridView.AllowUserToAddRows, 1, 0)
            Else
                Me.xDataGridView.RowCount = IIf(Me.xDataGridView.AllowUserToAddRows, 1, 0)
            End If
            Me.xDataGridView.Refresh()
            Me.xDataGridView.Visible = True
        End If


    End Sub
    ''' <summary>
    ''' Copies the current object's mappings to an object chosen in DlgSelectNewTank. If the target
    ''' already has mappings, the user must confirm, and they are marked deleted first.
    ''' Each clone gets a new GID, the target's object GID and a tag regenerated for the target.
    ''' </summary>
    Private Sub xCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCopy.Click
        If Me.xAdvTree.SelectedNode Is Nothing OrElse Me.mObjectGID = Guid.Empty Then
            MsgBox(My.Resources.rNeedSelectObjectForCopy, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        ' Collects the source object's mappings by object GID before the target is chosen; an
        ' object with none cannot be copied.
        Dim mCopyItem As New DBList(Of ETConfigOPCServer)(Me.mConfigList.Where(Function(p As ETConfigOPCServer) As Boolean
                                                                                   Return p.fObjectGID = Me.mObjectGID
                                                                               End Function))
        If mCopyItem.Count = 0 Then
            MsgBox(My.Resources.rCurrentObjectNoOutoutItemConfigured, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        Dim mFrm As New DlgSelectNewTank
        mFrm.setObjectInfo(Me.mObjectGID, Me.mObjectType, False, 0)
        Try
            If mFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Existing target mappings are only marked deleted, so they disappear from views
                ' but remain in mConfigList until submit.
                If Me.mConfigList.Exists(Function(p As ETConfigOPCServer) As Boolean
                                             Return p.fObjectGID = mFrm.mObjectGID
                                         End Function) Then
                    If MsgBox(My.Resources.rConfirmCopyConfigWhenTargetHaveConfigItem, MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
                        Exit Sub
                    Else
                        For Each mOld As ETConfigOPCServer In Me.mConfigList.FindAll(Function(p As ETConfigOPCServer) As Boolean
                                                                                         Return p.fObjectGID = mFrm.mObjectGID
                                                                                     End Function)
                            mOld.setDelete()
                        Next
                    End If
                End If
                Dim mNewData As ETConfigOPCServer
                ' Each clone gets its new object and GID inside beginEdit and endEdit, and its tag
                ' is rebuilt from the target object's names with the field and object type kept
                ' from the source.
                For Each mItem As ETConfigOPCServer In mCopyItem
                    mNewData = CType(mItem.Clone, ETConfigOPCServer)
                    With mNewData
                        .beginEdit()
                        Try
                            .fObjectGID = mFrm.mObjectGID
                            .fGID = Guid.NewGuid()
                            .fCreateUser = MyHub.mBase.mUserName
                            .fCreateTime = Now()
                            .fModifyUser = MyHub.mBase.mUserManager.userName
                            .fModifyTime = Now()
                            Me.createTagName(mNewData)
                        Finally
                            .endEdit(True)
                        End Try
                    End With
                    ' The copies go only into mConfigList; they are stored on Save and appear when
                    ' the target node is selected.
                    Me.mConfigList.Add(mNewData)
                Next
            End If

        Finally
            ' The dialog is closed and disposed whether or not the copy finished.
            mFrm.Close()
            mFrm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard changes are ignored; other changes show or hide the grid toolbars and set whether
    ''' the grid is editable, and editing is enabled only when an object is selected.
    ''' </summary>
    Private Sub xOPCServerEnable_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xOPCServerEnable.ValueChanged
        If CType(e, DevComponents.DotNetBar.Events.EventSourceArgs).Source <> DevComponents.DotNetBar.eEventSource.Keyboard Then
            Dim mNewValue As Boolean = Me.xOPCServerEnable.Value
            Me.xItemContainer1.Visible = mNewValue
            Me.xDeleteItem.Visible = mNewValue
            If mNewValue Then
                If Me.mObjectGID <> Guid.Empty Then
                    With Me.xDataGridView
                        .AllowUserToAddRows = True
                        .ReadOnly = False
                    End With

                End If
            Else
                With Me.xDataGridView
                    .AllowUserToAddRows = False
                    .ReadOnly = True
                End With
            End If
            ' Before the form has loaded, run calls checkControl itself after the data exists.
            If Me.mLoaded Then
                Me.xRibbonBar1.Refresh()
                Me.checkControl()
            End If
        End If
    End Sub
End Class
