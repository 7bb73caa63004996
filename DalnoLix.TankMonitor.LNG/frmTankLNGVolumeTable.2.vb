' Edits one tank's height-to-volume table: assigning mTankGID loads that tank's rows into
' mVolumeTable, which feeds both a virtual-mode grid (through its CellValueNeeded, CellValuePushed
' and RowValidated handlers) and a chart bound to the same list. A change event on the list,
' marshalled to the UI thread, enables OK once the form has loaded and the list reports it needs
' submitting. The Excel button can replace the list with rows read from a worksheet through Office
' interop, after which the Excel process it started is closed or killed. OK saves the whole list
' for the tank and closes the form; closing with unsaved changes asks first.
Imports DalnoLix.Entity.ModShareDefind
Imports DalnoLix.ShareModule
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports Microsoft.Office.Interop

Public Class FrmTankLNGVolumeTable

    Public mTankName As String = "Tank1"
    Private _TankGID As Guid
    ''' <summary>
    ''' 罐编号
    ''' </summary>
    Public Property mTankGID As Guid
        Get
            Return _TankGID
        End Get
        Set(value As Guid)
            ' The field is stored before loadData runs, because loadData filters by _TankGID;
            ' every assignment reloads the table and subscribes a fresh list.
            _TankGID = value
            loadData()
        End Set
    End Property

    Private Sub loadData()

        ' Busy start and busy end are paired through Finally, so a failing query still ends the
        ' busy state.
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, "导入容积表...")
        Try
            Using vDataAdpt As New DalnoLix.Base_Tank_HDA
                vDataAdpt.mCondition.fTankGID = _TankGID
                mVolumeTable = vDataAdpt.mFunctions.getDBListByCondition("fTankGID")


                ' The extra row is the grid's new-row placeholder: data rows are 0 to Count-1 and
                ' row Count is the blank entry row. For example, 3 stored heights give RowCount 4.
                xDataGridViewH.RowCount = mVolumeTable.Count + 1

                xChart1.DataSource = mVolumeTable
                xChart1.DataBind()


                ' Changes to the list from the grid, the Excel import or the clear button reach
                ' checkControl through this handler.
                AddHandler mVolumeTable.eChanged, AddressOf volumeTableChanged
            End Using
        Finally
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyEnd, "容积表导入完成...")
        End Try

    End Sub

    Private Sub volumeTableChanged(sender As Object, e As DBListChangedEventArgs(Of Entity.Config_Tank_H))
        ' The list may raise eChanged off the UI thread, so the call is re-posted to the form's
        ' thread before any control is touched.
        If Me.InvokeRequired Then
            Dim vInvoke As New EventHandler(Of DBListChangedEventArgs(Of Entity.Config_Tank_H))(AddressOf volumeTableChanged)
            Me.BeginInvoke(vInvoke, sender, e)
            Return
        End If
        checkControl(True)
    End Sub

    Protected mVolumeTable As DBList(Of DalnoLix.Entity.Config_Tank_H)


    Private _FileName As String
    Private _editRowData As Entity.Config_Tank_H
    ''' <summary>
    ''' Index of the grid row whose values are cached in _editRowData; -1 means no row is being
    ''' edited.
    ''' </summary>
    Private _rowInEdit As Integer = -1
    Private _rowScopeCommit As Boolean = True
    ''' <summary>
    ''' Process id of the Excel instance started by importFromExcel; 0 means none is known, and
    ''' killExcelProcess then ends nothing.
    ''' </summary>
    Private _excelProcessId As Int32 = 0

    ''' <summary>
    ''' Maps a window handle to the id of the process that owns it, so the Excel instance created
    ''' here can be identified among all running Excel processes.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As IntPtr, ByRef lpdwProcessId As Int32) As Int32


    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32
    '声明API函数"WritePrivateProfileString"
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Int32
    Private Function GetIni(ByVal pAppName As String, ByVal pKeyName As String) As String
        ' The API fills a 101-character buffer of nulls and ends the value with a null, so the
        ' text before the first null is the value. For example, a stored "ABC" comes back as
        ' "ABC".
        Dim Temp As String = New String(Chr(0), 101)
        Dim Length As Int32 = GetPrivateProfileString(pAppName, pKeyName, "", Temp, Temp.Length, _FileName)
        Return Microsoft.VisualBasic.Left(Temp, InStr(Temp, Chr(0)) - 1)
    End Function

    Private mLoaded As Boolean = False

    ''' <summary>
    ''' OK stays disabled until the Load event has set mLoaded, even if the list changes while the
    ''' form is still being set up, and afterwards it follows the list's submitRequird flag.
    ''' </summary>
    Private Sub checkControl(pIsChange As Boolean)
        btnOK.Enabled = False
        If mLoaded = True Then
            If mVolumeTable IsNot Nothing Then
                If mVolumeTable.submitRequird Then btnOK.Enabled = True
            End If
        End If
    End Sub


    Private Async Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click

        Try
            btnExcel.Enabled = False
            ' The install check is awaited, so the UI stays responsive; the button is disabled
            ' meanwhile to block a second click.
            Dim vCheckResult As YesNoResult = Await OfficeHelper.checkExcelInstallAsync()

            If vCheckResult.mResult = Lorvinix.Contracts.Share.EMYesNo.Yes Then
                Dim vResult As HandleResult(Of DBList(Of Entity.Config_Tank_H)) = importFromExcel()
                ' A cancelled dialog, an aborted read, or an OK result carrying no list leaves the
                ' current table untouched. Only a filled result replaces every row.
                If vResult.mResult = EMHandleResult.OK AndAlso vResult.mValue IsNot Nothing Then
                    Me.mVolumeTable.RemoveAll()
                    mVolumeTable.AddRange(vResult.mValue)
                    xDataGridViewH.RowCount = mVolumeTable.Count + 1
                    xChart1.DataBind()
                    checkControl(False)
                End If
            ElseIf vCheckResult.mException Is Nothing Then
                MsgBox("Excel未安装，无法导入罐容表，请安装Excel2010或以上版本")
            Else
                MsgBox("启动Excel组件异常" & vCheckResult.mInfo & ",无法导入罐容表")
            End If


        Finally
            btnExcel.Enabled = True
        End Try


    End Sub

    Private Function importFromExcel() As HandleResult(Of DBList(Of Entity.Config_Tank_H))

        Dim vvolumeTable As DBList(Of Entity.Config_Tank_H) = Nothing

        Dim i As Integer = 0

        Dim v1 As String
        Dim v2 As String

        Dim mCellColumnHeight As String = ""
        Dim mCellColumnVolume As String = ""
        Dim mColumnValue0 As Excel.Range
        Dim mColumnValue1 As Excel.Range


        Dim mHeightValue As Double
        Dim mLastHeightValue As Double = -1

        Dim mVolumeValue As Decimal


        Dim frm As New FrmVolumeInputExcel
        frm.mVolumeShow = True
        frm.mPressShow = False
        ' Cancelling the options dialog returns before any Excel instance is created, so the
        ' Finally cleanup below is not reached.
        If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return New HandleResult(Of DBList(Of Entity.Config_Tank_H))(EMHandleResult.Cancel)


        Dim mExcel As Excel.Application = New Excel.Application
        Try
            _excelProcessId = 0
            ' The process id is captured straight away, so the Finally block can end this exact
            ' instance even if opening the workbook fails.
            GetWindowThreadProcessId(New IntPtr(mExcel.Hwnd), _excelProcessId)
            ' New-row entry is switched off while the import runs and is restored in Finally.
            xDataGridViewH.AllowUserToAddRows = False


            MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, "导入开始,读取Excel文件...")
            Application.DoEvents()


            Dim vBook As Excel.Workbook = mExcel.Workbooks.Open(frm.excelPath, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing)
            Dim vSheet As Excel.Worksheet = Nothing
            ' Only the first visible sheet is read; hidden sheets are skipped.
            For Each vSt As Excel.Worksheet In vBook.Sheets
                If vSt.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                    vSheet = vSt
                    Exit For
                End If
            Next
            If vSheet Is Nothing Then
                MsgBox("Excel文件无可用数据表.", MsgBoxStyle.OkOnly, MyHub.MBase.appTitle)
                Return New HandleResult(Of DBList(Of Entity.Config_Tank_H))(EMHandleResult.Abort)
            End If


            ' When the start row is 0 or less, no rows are read and the result is OK with no list,
            ' which btnExcel_Click ignores.
            If frm.mVolumeRowBegin > 0 Then
                MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyInfo, "清除罐容表原数据...", EMMessageStatus.BusyWaitting)

                Application.DoEvents()
                If frm.mAppendPress = False Then
                    vvolumeTable = New DBList(Of Entity.Config_Tank_H)
                Else
                    ' In append mode the new list starts as a copy of the current table, so the
                    ' duplicate-height check below also compares against existing heights.
                    vvolumeTable = New DBList(Of Entity.Config_Tank_H)(mVolumeTable)
                End If

                i = frm.mVolumeRowBegin
                Dim mEndRow As Integer = frm.mVolumeRowEnd

                mCellColumnHeight = frm.mColHeight
                mCellColumnVolume = frm.mColValue
                Dim vStep As Integer = 1
                ' With separator rows enabled, the step also skips that many rows, at least one.
                ' For example, 2 separators give step 3, so rows 5, 8, 11 and so on are read.
                If frm.xSeparateVolume.Checked Then vStep += Convert.ToInt32(Math.Max(1, frm.xSeparateNumVolume.Value))


                Dim mVolumeUnitChange As Decimal = frm.mVolumeHeightUnitChange
                Dim mVolumeVUnitChange As Decimal = frm.mVolumeUnitChange

                Dim vVolumeData As Entity.Config_Tank_H


                For vRow As Integer = i To mEndRow Step vStep

                    ' Cell addresses join the column letters from the dialog with the row number,
                    ' for example "A" and 12 give "A12".
                    v1 = String.Concat(mCellColumnHeight, vRow.ToString)
                    mColumnValue0 = vSheet.Range(v1, [Type].Missing)

                    v2 = String.Concat(mCellColumnVolume, vRow.ToString)
                    mColumnValue1 = vSheet.Range(v2, [Type].Missing)

                    ' Any blank or non-numeric cell aborts the whole import, and the partly built
                    ' list is discarded.
                    If mColumnValue0.Value2 Is Nothing OrElse mColumnValue1.Value2 Is Nothing Then
                        MsgBox("Excel 罐容表数据::" & vRow.ToString & "行数据不完整.", MsgBoxStyle.OkOnly, Application.ProductName)
                        Return New HandleResult(Of DBList(Of Entity.Config_Tank_H))(EMHandleResult.Abort)
                    ElseIf Not IsNumeric(mColumnValue0.Value2) Or Not IsNumeric(mColumnValue1.Value2) Then
                        MsgBox("Excel 罐容表数据::" & vRow.ToString & "行数据不完整.", MsgBoxStyle.OkOnly, Application.ProductName)
                        Return New HandleResult(Of DBList(Of Entity.Config_Tank_H))(EMHandleResult.Abort)
                    Else
                        mHeightValue = System.Convert.ToDouble(Decimal.Parse(mColumnValue0.Value2.ToString))
                        mVolumeValue = Decimal.Parse(mColumnValue1.Value2.ToString)

                        ' Only consecutive repeats of the raw height are skipped. mLastHeightValue
                        ' starts at -1, so the first row always passes unless its height is -1.
                        If mHeightValue <> mLastHeightValue Then
                            Try
                                mLastHeightValue = mHeightValue

                                ' The height is scaled by the dialog's unit factor before
                                ' rounding. For example, 1500 with a factor of 0.001 becomes 1.5.
                                Dim vHeight As Decimal = mHeightValue * mVolumeUnitChange
                                ' An entry whose rounded height already exists for this tank is
                                ' dropped, which keeps heights unique even when different raw
                                ' values round to the same number.
                                If vvolumeTable.Exists(Function(p As Entity.Config_Tank_H) p.fTankGID = _TankGID AndAlso p.fHeight = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(EMUnitClass.Length, vHeight)) Then
                                Else
                                    vVolumeData = New Entity.Config_Tank_H
                                    vVolumeData.fHeight = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(EMUnitClass.Length, vHeight)
                                    vVolumeData.fVolume = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(EMUnitClass.Volume, mVolumeValue * mVolumeVUnitChange)
                                    vVolumeData.fTankGID = _TankGID
                                    vvolumeTable.Add(vVolumeData)
                                End If


                            Catch ex As Exception
                                ' A failed row lets the user either skip it and keep reading, or
                                ' stop and keep the rows gathered so far.
                                If MsgBox("添加罐容表数据,高度：" & mHeightValue & "体积：" & mVolumeValue & "出现错误：" & ex.Message & ",是否继续添加后续数据", MsgBoxStyle.YesNo, MyHub.MBase.appTitle) = MsgBoxResult.Yes Then
                                    Continue For
                                Else
                                    Exit For
                                End If
                            End Try
                            ' Progress is reported on every row number divisible by 100, but only
                            ' for rows that pass the height checks.
                            If vRow Mod 100 = 0 Then
                                MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyInfo, "正在读取罐容表数据...行" & CStr(vRow), EMMessageStatus.BusyWaitting)
                            End If
                        End If
                    End If

                Next

            End If


            MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyInfo, "读取罐容表数据完成", EMMessageStatus.OK)
            Return New HandleResult(Of DBList(Of Entity.Config_Tank_H))(EMHandleResult.OK, vvolumeTable)

        Finally
            ' Finally runs on every return path, including the aborts above, so Excel is always
            ' told to quit.
            mExcel.Workbooks.Close()
            mExcel.Quit()
            ' Collecting here releases the interop wrappers still holding Excel, before the
            ' process is checked and killed.
            GC.Collect()

            killExcelProcess()
            xDataGridViewH.AllowUserToAddRows = True


            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyEnd, "导入结束...")
        End Try


    End Function

    Private Sub btnOK_Click_1(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            btnOK.Enabled = False
            MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, "保存容积表...")
            Using vDataAdpt As New DalnoLix.Base_Tank_HDA
                ' The whole in-memory list is saved for this tank in one call.
                vDataAdpt.save(_TankGID, mVolumeTable)
            End Using
        Catch ex As Exception
            MsgBox("保存罐容表时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTankVolumeTable.OK.H", ex)
            ' On failure the form stays open and the OK button is re-evaluated, since it was
            ' disabled at the start of the click.
            checkControl(False)
            Return
        Finally
            MyHub.MBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyEnd, "罐容表保存完毕!")
        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub killExcelProcess()
        Try
            Dim myProcess() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("Excel")
            ' Check to see if a copy of the process is running.
            For Each myprocess1 As System.Diagnostics.Process In myProcess
                ' Every Excel process except the one recorded at import is skipped, so other Excel
                ' windows the user has open are left running.
                If _excelProcessId = 0 OrElse myprocess1.Id <> _excelProcessId Then Continue For
                ' If the process is running, try closing it by using the CloseMainWindow() API.
                If Not myprocess1.CloseMainWindow() Then

                    ' Kill is used only when the close request could not be sent. Any error here
                    ' is swallowed so that cleanup never interrupts the import result.
                    myprocess1.Kill()

                End If

            Next



        Catch ex As Exception
        End Try
    End Sub

    Private Sub xBtnClearH_Click(sender As Object, e As EventArgs) Handles xBtnClearH.Click
        Me.xDataGridViewH.DataSource = Nothing
        Me.mVolumeTable.RemoveAll()
        ' Only the new-row placeholder remains in the grid.
        Me.xDataGridViewH.RowCount = 1
    End Sub

    Private Sub FrmTankLNGVolumeTable_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.mVolumeTable IsNot Nothing Then
            ' Disposing happens after closing, so FormClosing can still read the list's unsaved
            ' state.
            Me.mVolumeTable.Dispose()
            Me.mVolumeTable = Nothing
        End If

    End Sub

    Private Sub FrmTankLNGVolumeTable_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A No answer cancels the close, whether the close came from Cancel, from the title bar or
        ' from Close after a save.
        If mVolumeTable.submitRequird = True Then
            If MsgBox("罐容表内容有更改，未保存，是否继续退出？", MsgBoxStyle.YesNo, MyHub.MBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FrmTankVolumeTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mLoaded = True
        checkControl(False)
    End Sub

    Private Sub xDataGridViewH_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles xDataGridViewH.CellBeginEdit
    End Sub

    Private Sub xDataGridViewH_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles xDataGridViewH.DataError

        ' A ConstraintException means a duplicate height, and the edit is cancelled; other data
        ' errors are only shown.
        If TypeOf (e.Exception) Is ConstraintException Then
            MsgBox("高度项不能输入重复项", MsgBoxStyle.OkOnly, My.Resources.ProjectName)
            e.Cancel = True
        Else
            MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly, My.Resources.ProjectName)
        End If
    End Sub

    Private Sub xDataGridViewH_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValueNeeded

        If mVolumeTable Is Nothing OrElse e.RowIndex > mVolumeTable.Count Then Return
        Dim rowData As Entity.Config_Tank_H = Nothing

        ' The row being edited reads from the cached entity, so a new row shows its typed values
        ' before it is added to the list.
        If e.RowIndex = _rowInEdit Then
            If _editRowData Is Nothing Then Return
            rowData = _editRowData
        Else
            ' Rows at or beyond Count with nothing cached, such as an untouched placeholder, get
            ' no value.
            If e.RowIndex < 0 OrElse e.RowIndex >= mVolumeTable.Count Then Return
            rowData = mVolumeTable(e.RowIndex)
        End If

        Select Case e.ColumnIndex
            Case Me.xColumnVolumnHeight.Index
                e.Value = CDec(rowData.fHeight)
            Case Me.xColumnVolumeValue.Index
                e.Value = CDec(rowData.fVolume)

        End Select
    End Sub

    Private Sub xDataGridViewH_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValuePushed

        If mVolumeTable Is Nothing Then Return

        Dim rowData As Entity.Config_Tank_H = Nothing

        ' For an existing row the cache holds the list item itself, so edits change the stored
        ' entity directly. For the new row, the entity created in NewRowNeeded is used.
        If mVolumeTable.Count > e.RowIndex Then
            _editRowData = mVolumeTable(e.RowIndex)
            rowData = _editRowData
            _rowInEdit = e.RowIndex
        Else
            rowData = _editRowData
        End If
        ' Each value write is wrapped in beginEdit and endEdit(True), one call per cell.
        rowData.beginEdit()
        Try
            Select Case e.ColumnIndex
                Case Me.xColumnVolumnHeight.Index
                    rowData.fHeight = CDec(e.Value)
                Case Me.xColumnVolumeValue.Index
                    rowData.fVolume = CDec(e.Value)

            End Select
        Finally
            rowData.endEdit(True)
        End Try

        ' The chart is re-bound after every cell value so it tracks the grid edits.
        xChart1.DataBind()

    End Sub

    Private Sub xDataGridViewH_NewRowNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles xDataGridViewH.NewRowNeeded
        _editRowData = New Entity.Config_Tank_H(Me._TankGID)
        ' The placeholder is the grid's last row, so its index becomes the row in edit.
        _rowInEdit = Me.xDataGridViewH.Rows.Count - 1
    End Sub

    Private Sub xDataGridViewH_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridViewH.RowValidated

        ' A row at or past Count that is no longer the last row has been committed, because the
        ' grid has appended a new placeholder after it. For example, with Count 3 the entered row
        ' 3 is added once Rows.Count reaches 5.
        If e.RowIndex >= mVolumeTable.Count AndAlso e.RowIndex <> xDataGridViewH.Rows.Count - 1 Then
            mVolumeTable.Add(_editRowData)
            ' Sorting after the add keeps the heights ordered wherever the new row was typed.
            mVolumeTable.Sort()
            _editRowData = Nothing
            _rowInEdit = -1
            xDataGridViewH.Refresh()
        ElseIf _editRowData IsNot Nothing AndAlso e.RowIndex < mVolumeTable.Count Then
            mVolumeTable(e.RowIndex) = _editRowData
            _editRowData = Nothing
            _rowInEdit = -1
        ElseIf xDataGridViewH.ContainsFocus Then
            _editRowData = Nothing
            _rowInEdit = -1
        End If
    End Sub

    Private Sub xDataGridViewH_RowDirtyStateNeeded(sender As Object, e As QuestionEventArgs) Handles xDataGridViewH.RowDirtyStateNeeded
        If Not _rowScopeCommit Then
            ' When row-scope commit is on, the default response is left unchanged.
            e.Response = xDataGridViewH.IsCurrentCellDirty
        End If
    End Sub
    Private Sub xDataGridViewH_CancelRowEdit(sender As Object, e As QuestionEventArgs) Handles xDataGridViewH.CancelRowEdit
        ' The row in edit is the new row when it sits just above the placeholder and equals Count,
        ' since it is not yet in the list.
        If _rowInEdit = xDataGridViewH.Rows.Count - 2 AndAlso _rowInEdit = mVolumeTable.Count Then
            ' Me is a new row being canceled via the Esc key. Clears the 
            ' cached item.
            _editRowData = New Entity.Config_Tank_H(_TankGID)
        Else
            ' A newly created or existing row is being canceled. Performs
            ' default operation.
            _editRowData = Nothing
            _rowInEdit = -1
        End If
    End Sub

    Private Sub xDataGridViewH_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles xDataGridViewH.UserDeletingRow
        ' Only rows stored in the list are removed; deleting the uncommitted row just drops its
        ' cache below.
        If e.Row.Index < Me.mVolumeTable.Count Then
            mVolumeTable.RemoveAt(e.Row.Index)
        End If
        If e.Row.Index = _rowInEdit Then
            _rowInEdit = -1
            _editRowData = Nothing
        End If
    End Sub
End Class
