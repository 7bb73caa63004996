' Lets a user view, edit, import, export and save two height-keyed tables for one tank: a volume
' table and a static-pressure correction table. Each table is held in a DBList and shown in a
' virtual-mode grid and a chart. run is called from Load, and from the mTankGID setter once the
' form has loaded; it fetches both lists for _TankGID and hooks their eChanged events so that
' checkControl can enable OK while either list needs submitting. Grid edits go straight into the
' lists, while Excel and INI-style text imports rebuild them and export writes them back in that
' text format. OK saves both lists on a BackgroundWorker, and a successful save makes Cancel close
' with DialogResult.OK.
Imports Microsoft.Office.Interop
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201


''' <summary>
''' Implements IRunControl so a host can drive loading through run and read mLoaded.
''' </summary>
Public Class FrmTankVolumeTable
    Implements DalnoLix.Entity.IRunControl
    ''' <summary>
    ''' Used only to build the default file name (tank name plus .txt) that the import and export
    ''' dialogs offer.
    ''' </summary>
    Public mTankName As String = ""
    ''' <summary>
    ''' Setting the GID after the form has loaded reloads both tables at once through run. Before
    ''' that, the Load handler does the first load with whatever GID was set.
    ''' </summary>
    Public Property mTankGID As Guid
        Get
            Return _TankGID
        End Get
        Set(ByVal value As Guid)
            _TankGID = value
            If mLoaded = True Then
                run()
            End If
        End Set
    End Property
    Private _TankGID As Guid
    ''' <summary>
    ''' Becomes True after any successful save and then stays True. btnCancel_Click then closes with
    ''' DialogResult.OK, so the caller can tell that stored data changed during this session.
    ''' </summary>
    Private mDataChanged As Boolean = False
    ''' <summary>
    ''' OK is enabled only when the form has loaded, both lists exist, and at least one of them
    ''' reports submitRequird. Every other case leaves it disabled.
    ''' </summary>
    Private Sub checkControl(ByVal pIsChange As Boolean)
        Me.btnOK.Enabled = False
        If Me.mLoaded AndAlso Me.mVolumeTable IsNot Nothing AndAlso _
            Me.mPressTable IsNot Nothing Then
            If Me.mVolumeTable.submitRequird _
                OrElse Me.mPressTable.submitRequird Then
                Me.btnOK.Enabled = True
            End If
        End If
    End Sub
    Protected mVolumeTable As Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H)
    Protected mPressTable As Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)
    Private _rowScopeCommit As Boolean = True
    ''' <summary>
    ''' Each section wraps its fetch in Try/Finally, so the "done" busy message is raised even if
    ''' the query throws. The exception still propagates, so the final end_ok message is then
    ''' skipped. The query filters by fTankGID, which is set on the condition just before. A new
    ''' eChanged handler is attached to each newly fetched list so that later list changes call
    ''' checkControl.
    ''' </summary>
    Private Sub loadData()
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.begin, "导入容积表...")
        Try
            Using DA As New Base_Tank_HDA
                DA.mCondition.fTankGID = Me._TankGID
                Me.mVolumeTable = DA.mFunctions.getDBListByCondition("fTankGID")
                ' The grid rows are counted by hand. The extra row is the empty new-row line,
                ' which CellValuePushed turns into an added entry once the user types into it.
                Me.xDataGridViewH.RowCount = Me.mVolumeTable.Count + 1
                Me.xChartView1.DataSource = mVolumeTable
                Me.xChartView1.DataBind()
                AddHandler Me.mVolumeTable.eChanged, AddressOf Me.volumeTableChanged
            End Using
        Finally
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "容积表导入完成...")
        End Try

        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "导入静压修正表...")
        Try
            Using DA As New Base_Tank_PDA
                DA.mCondition.fTankGID = Me._TankGID
                Me.mPressTable = DA.mFunctions.getDBListByCondition("fTankGID")
                Me.xDataGridViewP.RowCount = Me.mPressTable.Count + 1
                Me.xChartView2.DataSource = mPressTable
                Me.xChartView2.DataBind()
                AddHandler Me.mPressTable.eChanged, AddressOf Me.pressTableChanged
            End Using
        Finally
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "静压修正表导入完成...")
        End Try
        ' Lets pending window messages, such as the busy display, be processed before the final
        ' end_ok status is raised.
        Application.DoEvents()
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.end_ok, "...")
    End Sub

    ''' <summary>
    ''' Nothing changes unless the import returns handleOK. A table is replaced only when its list
    ''' came back non-Nothing, which happens when the dialog gave that table a start row above 0.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Dim FResult As HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))
        FResult = Me.importFromExcel()
        If FResult.mResult = EMHandleResult.handleOK Then
            If FResult.mValue.mValue1 IsNot Nothing Then
                ' The existing list object is emptied and refilled rather than swapped for the new
                ' one, so the eChanged handler that loadData attached stays in place.
                Me.mVolumeTable.RemoveAll()
                Me.mVolumeTable.AddRange(FResult.mValue.mValue1)
                Me.xDataGridViewH.RowCount = Me.mVolumeTable.Count + 1
                Me.xChartView1.DataBind()
            End If
            If FResult.mValue.mValue2 IsNot Nothing Then
                Me.mPressTable.RemoveAll()
                Me.mPressTable.AddRange(FResult.mValue.mValue2)
                Me.xDataGridViewP.RowCount = Me.mPressTable.Count + 1
                Me.xChartView2.DataBind()
            End If
            Me.checkControl(False)
        End If
    End Sub
    ''' <summary>
    ''' Returns handleCancel if the input dialog is not confirmed. Returns handleFail if no sheet is
    ''' visible or any visited row is empty or non-numeric. Otherwise returns handleOK with the two
    ''' new lists; either list is Nothing when its table was not requested. The Finally block closes
    ''' the workbooks, quits Excel, kills Excel processes that were not running before, and
    ''' re-enables new-row entry in both grids.
    ''' </summary>
    Private Function importFromExcel() As HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))
        Dim intRowBegin As Integer = 0
        Dim mColHeight As String = ""
        Dim mColValue As String = ""
        Dim Cell As String, CellVolumeValue As String
        Dim h As Microsoft.Office.Interop.Excel.Range, v As Microsoft.Office.Interop.Excel.Range
        Dim nHeight As Decimal, nHeightUnit As Decimal, nVolume As Decimal
        ' Height of the last row taken for conversion. A row whose height equals the one just
        ' before it is skipped. The value starts at -1, so the first row is taken unless its
        ' height is itself -1.
        Dim nHeightSame As Decimal = -1
        Dim FPTable As Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H) = Nothing
        Dim FPPTable As Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P) = Nothing

        Dim FfrmInput As New FrmVolumeInputExcel
        FfrmInput.mVolumeShow = True
        FfrmInput.mPressShow = True
        If FfrmInput.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Snapshot of Excel process IDs taken before this import starts its own instance, so
            ' killExcelProcess leaves any Excel process that was already running alone.
            Dim lExcelBefore As List(Of Integer) = Process.GetProcessesByName("Excel").Select(Function(p) p.Id).ToList
            Dim objExcel As New _
             Microsoft.Office.Interop.Excel.Application
            Try
                ' New-row entry is turned off for the duration of the import and restored in the
                ' Finally block.
                Me.xDataGridViewH.AllowUserToAddRows = False
                Me.xDataGridViewP.AllowUserToAddRows = False

                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.begin, "导入开始,读取Excel文件...")
                Dim objBOOK As Microsoft.Office.Interop.Excel.Workbook
                ' The path comes from the input dialog. Every other Open argument is passed as
                ' missing, so Excel applies its own defaults.
                objBOOK = objExcel.Workbooks.Open(FfrmInput.excelPath, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value _
                                                  , Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Type.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value)

                '2、要操作Sheet表
                Dim mWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
                ' The first sheet whose visibility is xlSheetVisible is used; hidden and very
                ' hidden sheets are passed over.
                For Each tSheet As Microsoft.Office.Interop.Excel.Worksheet In objBOOK.Sheets
                    If tSheet.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                        mWorkSheet = tSheet
                        Exit For
                    End If
                Next
                If mWorkSheet Is Nothing Then
                    MsgBox("Excel文件无可用数据表.", , mBase.appTitle)
                    ' Returning here still runs the Finally block, so Excel is closed even when no
                    ' sheet qualifies.
                    Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleFail)
                End If

                '3.1、要操作Sheet中的单元格范围
                If FfrmInput.mVolumeRowBegin > 0 Then
                    ' A volume start row of 0 or less leaves FPTable as Nothing, which tells
                    ' btnExcel_Click to keep the current volume table unchanged.
                    mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "清除罐容表原数据...")
                    ' Without append, the result starts empty. With append, it is built from the
                    ' current volume table, and the Excel rows are added after those entries.
                    If FfrmInput.mAppendVolume = False Then
                        FPTable = New DBList(Of DalnoLix.Entity.Config_Tank_H)
                    Else
                        FPTable = New DBList(Of DalnoLix.Entity.Config_Tank_H)(Me.mVolumeTable)
                    End If

                    intRowBegin = FfrmInput.mVolumeRowBegin
                    Dim intRowEnd As Integer = FfrmInput.mVolumeRowEnd
                    mColHeight = FfrmInput.mColHeight
                    mColValue = FfrmInput.mColValue
                    Dim mConfig_Tank_H As DalnoLix.Entity.Config_Tank_H
                    ' With the skip option, rowStep is 1 plus the skip count, which is at least 1.
                    ' For example, a skip count of 2 and a start row of 5 read rows 5, 8, 11 and
                    ' so on.
                    Dim rowStep As Integer = 1
                    If FfrmInput.xSeparateVolume.Checked = True Then
                        rowStep += Convert.ToInt32(Math.Max(1, FfrmInput.xSeparateNumVolume.Value))
                    End If
                    Dim mHeightUnitChange As Decimal = FfrmInput.mVolumeHeightUnitChange
                    Dim mValueUnitChange As Decimal = FfrmInput.mVolumeUnitChange
                    ' Cell addresses are the column letters joined with the row number; for
                    ' example, column "A" and row 12 give "A12".
                    For intMark As Integer = intRowBegin To intRowEnd Step rowStep
                        Cell = mColHeight & intMark.ToString
                        h = mWorkSheet.Range(Cell, Type.Missing)
                        CellVolumeValue = mColValue & intMark.ToString
                        v = mWorkSheet.Range(CellVolumeValue, Type.Missing)

                        ' Any empty or non-numeric cell in a visited row aborts the whole import
                        ' with handleFail. Because btnExcel_Click acts only on handleOK, rows
                        ' already read for either table are discarded as well.
                        If h.Value2 Is Nothing OrElse v.Value2 Is Nothing Then
                            MsgBox("Excel 罐容表数据::" & intMark.ToString & "行数据不完整.", _
                                    MsgBoxStyle.OkOnly, Application.ProductName)
                            Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleFail)
                        End If
                        If (Not IsNumeric(h.Value2)) Or (Not IsNumeric(v.Value2)) Then
                            MsgBox("Excel 罐容表数据::" & intMark.ToString & "行数据不完整.", _
                                         MsgBoxStyle.OkOnly, Application.ProductName)
                            Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleFail)
                        End If
                        nHeight = Decimal.Parse(h.Value2.ToString)
                        nVolume = Decimal.Parse(v.Value2.ToString)
                        ' Only consecutive equal heights are filtered out. For example, heights
                        ' 10, 10, 20, 10 give entries for 10, 20 and 10.
                        If nHeight <> nHeightSame Then
                            Try
                                nHeightSame = nHeight
                                ' Height and volume are multiplied by the dialog's unit factors
                                ' and then rounded by the unit manager for the ullage and
                                ' VCF_volume classes. For example, a height of 1.25 with a factor
                                ' of 1000 becomes 1250 before rounding.
                                nHeightUnit = nHeight * mHeightUnitChange
                                mConfig_Tank_H = New DalnoLix.Entity.Config_Tank_H
                                mConfig_Tank_H.fHeight = mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.ullage, nHeightUnit)
                                mConfig_Tank_H.fVolume = mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.VCF_volume, nVolume * mValueUnitChange)
                                mConfig_Tank_H.fTankGID = Me._TankGID
                                FPTable.Add(mConfig_Tank_H)
                            Catch ex As Exception
                                If MsgBox("添加罐容表数据,高度：" & nHeight & "体积：" & nVolume & _
                                "出现错误：" & ex.Message & ",是否继续添加后续数据", _
                                      MsgBoxStyle.YesNo, mBase.appTitle) = vbYes Then
                                    Continue For
                                Else
                                    Exit For
                                End If
                            End Try
                            ' Progress is reported only for rows whose number is a multiple of
                            ' 100, and only when such a row is actually visited by the step and
                            ' not skipped as a repeat.
                            If intMark Mod 100 = 0 Then
                                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "正在读取罐容表数据...行" _
                                                                                & intMark)
                            End If
                        End If

                    Next
                End If
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "读取罐容表数据完成", EMMessageStatus.success)
                '3.2处理静压修正表数据
                If FfrmInput.mPressRowBegin > 0 Then
                    ' Reset so that the first pressure row is not compared against the last volume
                    ' height.
                    nHeightSame = -1
                    Me.xDataGridViewP.DataSource = Nothing
                    mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "开始导入静压修正表数据，先清除原静压修正表数据...", EMMessageStatus.information)
                    ' Same start-empty or start-from-current rule as the volume table, applied to
                    ' the pressure list.
                    If FfrmInput.mAppendPress = False Then
                        FPPTable = New DBList(Of DalnoLix.Entity.Config_Tank_P)
                    Else
                        FPPTable = New DBList(Of DalnoLix.Entity.Config_Tank_P)(Me.mPressTable)
                    End If
                    intRowBegin = FfrmInput.mPressRowBegin
                    Dim intRowEnd As Integer = FfrmInput.mPressRowEnd
                    mColHeight = FfrmInput.mPColHeight
                    mColValue = FfrmInput.mPColValue
                    Dim mConfig_Tank_P As DalnoLix.Entity.Config_Tank_P
                    ' Same skip-count rule as the volume table, using the pressure table's own
                    ' option and count.
                    Dim rowStep As Integer = 1
                    If FfrmInput.xSeparatePress.Checked = True Then
                        rowStep += Convert.ToInt32(Math.Max(1, FfrmInput.xSeparateNumPress.Value))
                    End If
                    Dim mHeightUnitChange As Decimal = FfrmInput.mPressHeightUnitChange
                    Dim mValueUnitChange As Decimal = FfrmInput.mPressVolumeUnitChange

                    For intMark As Integer = intRowBegin To intRowEnd Step rowStep
                        Cell = mColHeight & intMark.ToString
                        CellVolumeValue = mColValue & intMark.ToString
                        h = mWorkSheet.Range(Cell, Type.Missing)
                        v = mWorkSheet.Range(CellVolumeValue, Type.Missing)
                        If h.Value2 Is Nothing OrElse v.Value2 Is Nothing Then
                            MsgBox("Excel 静压表数据::" & intMark.ToString & "行数据不完整.", _
                                    MsgBoxStyle.OkOnly, Application.ProductName)
                            Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleFail)
                        End If
                        If (Not IsNumeric(h.Value2)) Or (Not IsNumeric(v.Value2)) Then
                            MsgBox("Excel 静压表数据::" & intMark.ToString & "行数据不完整.", _
                                         MsgBoxStyle.OkOnly, Application.ProductName)
                            Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleFail)
                        End If
                        nHeight = Decimal.Parse(h.Value2.ToString)
                        nVolume = Decimal.Parse(v.Value2.ToString)
                        ' Same consecutive-duplicate filter as the volume table. A row whose entry
                        ' then fails to build still becomes the comparison height for the next
                        ' row.
                        If nHeight <> nHeightSame Then
                            nHeightSame = nHeight
                            nHeightUnit = nHeight * mHeightUnitChange
                            Try
                                mConfig_Tank_P = New DalnoLix.Entity.Config_Tank_P
                                mConfig_Tank_P.fHeight = mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.ullage, nHeightUnit)
                                mConfig_Tank_P.fVolume = mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.VCF_volume, nVolume * mValueUnitChange)
                                mConfig_Tank_P.fTankGID = Me._TankGID
                                FPPTable.Add(mConfig_Tank_P)
                            Catch ex As Exception
                                If MsgBox("添加静压表数据,高度：" & nHeight & "体积：" & nVolume & _
                                "出现错误：" & ex.Message & ",是否继续添加后续数据", _
                                      MsgBoxStyle.YesNo, mBase.appTitle) = vbYes Then
                                    Continue For
                                Else
                                    Exit For
                                End If
                            End Try
                            If intMark Mod 100 = 0 Then
                                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "正在读取静压表数据...行" & _
                                                                                intMark, EMMessageStatus.information)
                            End If
                        End If

                    Next
                End If
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "读取静压表数据完成。" & vbCrLf & "如果停止不动，请检查后台是否Excel文件未关闭？", EMMessageStatus.success)
                ' Either list may be Nothing here, when its start row was 0 or less.
                Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleOK, New TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P))(FPTable, FPPTable))
            Finally
                Try
                    ' Closing and quitting run inside their own Try, so a COM failure is only
                    ' logged and the grid settings below are still restored.
                    objExcel.Workbooks.Close()
                    objExcel.Quit()
                    GC.Collect()
                    ' Closes or kills every Excel process started since the snapshot, which
                    ' includes this instance if it is still running after Quit.
                    killExcelProcess(lExcelBefore)
                Catch ex As Exception
                    mBase.mDebugLog.writerError(Me, ex, "关闭Excel文件异常")
                End Try

                Me.xDataGridViewH.AllowUserToAddRows = True
                Me.xDataGridViewP.AllowUserToAddRows = True
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.end_ok, "导入结束...")
            End Try
        Else
            ' Excel is never started when the input dialog is dismissed.
            Return New HandleResult(Of TwoParameter(Of Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H), Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)))(EMHandleResult.handleCancel)
        End If
    End Function

    Private Sub btnOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The button is disabled before the worker starts, which also keeps a second click from
        ' calling RunWorkerAsync while a save is still in progress.
        btnOK.Enabled = False
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.begin, "开始保存容积表...")
        Me.xBackgroundWorkerSave.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread. It saves the volume list and then the pressure list for _TankGID,
    ''' each through its own data-access object. A failure in either save becomes a fail result
    ''' instead of an exception, so RunWorkerCompleted always receives a SuccessFailResult. If the
    ''' volume save finished before a pressure failure, it stays done.
    ''' </summary>
    Private Sub xBackgroundWorkerSave_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles xBackgroundWorkerSave.DoWork
        Try
            ' The progress numbers 1 to 3 only tag the stages; ProgressChanged shows only the text
            ' passed in UserState.
            Me.xBackgroundWorkerSave.ReportProgress(1, "开始保存容积表...")
            Using FDA As New Base_Tank_HDA
                FDA.save(Me._TankGID, Me.mVolumeTable)
            End Using
            Me.xBackgroundWorkerSave.ReportProgress(2, "开始保存静压表...")
            Using FDA As New Base_Tank_PDA
                FDA.save(Me._TankGID, Me.mPressTable)
            End Using
            Me.xBackgroundWorkerSave.ReportProgress(3, "罐容表保存完毕")
            e.Result = SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Dim Freault As SuccessFailResult = SuccessFailResult.createFailResult(ex)
            Me.xBackgroundWorkerSave.ReportProgress(3, "新罐复制失败" & vbCrLf & Freault.mInfo)
            mBase.mDebugLog.writerError("FrmTankVolumeTable.OK.H", ex)
            e.Result = Freault.getSelf
            Freault = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Raised on the UI thread by the BackgroundWorker. It forwards each stage text to the busy
    ''' display.
    ''' </summary>
    Private Sub xBackgroundWorkerSave_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles xBackgroundWorkerSave.ProgressChanged
        Dim stateString As String = e.UserState
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, stateString)
    End Sub

    Private Sub xBackgroundWorkerSave_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles xBackgroundWorkerSave.RunWorkerCompleted
        ' On success, the session is marked as changed and OK is re-evaluated. On failure, OK
        ' stays disabled from the click until checkControl runs again, for example after the next
        ' list change.
        Dim Freault As SuccessFailResult = e.Result
        If Freault.mResult = EMSuccessFail.resultSuccess Then
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.end_ok, "罐容表保存完毕...")
            mDataChanged = True
            Me.checkControl(False)
        Else
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.end_ok, "保存罐容表时出现错误:" & vbCrLf & Freault.mInfo)
            MsgBox("保存罐容表时出现错误：" & Freault.mInfo, MsgBoxStyle.OkOnly, mBase.appTitle)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' DialogResult OK tells the caller that at least one save succeeded, even though the user
        ' closed with Cancel.
        If mDataChanged = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' This covers the processes named Excel that were not running before the import (pKeep).
    ''' Each one is asked to close its main window and is killed if that request fails.
    ''' Errors are swallowed.
    ''' </summary>
    Private Sub killExcelProcess(pKeep As List(Of Integer))
        Try
            Dim keys As String = "Excel"
            Dim objKeys As Process() = Process.GetProcessesByName(keys)
            For Each objProcess As Process In objKeys
                If pKeep.Contains(objProcess.Id) Then Continue For
                ' CloseMainWindow returns False when the process has no main window or the close
                ' message cannot be sent; only in that case is Kill used.
                If objProcess.CloseMainWindow = False Then
                    objProcess.Kill()
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub xBtnClearH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnClearH.Click
        ' Any answer other than No clears the whole list. The grid drops to its single new-row
        ' line and the chart is rebound to the now empty list.
        If MsgBox("确定要清除容积表所有数据吗？，清除以后，再点击保存，所有数据将无法恢复!", MsgBoxStyle.YesNo, mBase.appTitle) <> MsgBoxResult.No Then
            Me.mVolumeTable.RemoveAll()
            Me.xDataGridViewH.RowCount = 1
            Me.xChart_Click(sender, e)
        End If
    End Sub

    Private Sub xBtnClearP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnClearP.Click
        ' Same as xBtnClearH_Click, applied to the pressure list, its grid and its chart.
        If MsgBox("确定要清除静压表所有数据吗？，清除以后，再点击保存，所有数据将无法恢复!", MsgBoxStyle.YesNo, mBase.appTitle) <> MsgBoxResult.No Then
            Me.mPressTable.RemoveAll()
            Me.xDataGridViewP.RowCount = 1
            Me.xChartBtn2_Click(sender, e)
        End If
    End Sub

    Private Sub FrmTankVolumeTable_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The grids are hidden before the lists are disposed and set to Nothing, so they stop
        ' asking for cell values from lists that are going away.
        Me.xDataGridViewH.Visible = False
        Me.xDataGridViewP.Visible = False
        If Me.mVolumeTable IsNot Nothing Then
            Me.mVolumeTable.Dispose()
            Me.mVolumeTable = Nothing
        End If
        If Me.mPressTable IsNot Nothing Then
            Me.mPressTable.Dispose()
            Me.mPressTable = Nothing
        End If
    End Sub

    Private Sub FrmTankVolumeTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Prompts only if either list still reports submitRequird. Answering No cancels the close.
        If Me.mVolumeTable.submitRequird OrElse Me.mPressTable.submitRequird Then
            If MsgBox("罐容表或静压表内容有更改，未保存，是否继续退出？", _
                      MsgBoxStyle.YesNo, mBase.appTitle) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub


#Region "VolumeTable"
    ''' <summary>
    ''' Does the first load. Once mLoaded is True, any later change to mTankGID reloads through run.
    ''' </summary>
    Private Sub FrmTankVolumeTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.run()
        Me.mLoaded = True
    End Sub


    Private Sub xDataGridViewH_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridViewH.DataError
        ' A ConstraintException, such as a repeated height, is reported and the edit is cancelled.
        ' Any other error is only shown in a message.
        If TypeOf e.Exception Is ConstraintException Then
            MsgBox("高度项不能输入重复项", MsgBoxStyle.OkOnly, My.Resources.ProjectName)
            e.Cancel = True
        Else
            MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly, My.Resources.ProjectName)
        End If
    End Sub
    Private Sub xDataGridViewH_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValueNeeded
        ' Rows at or past the list count, which is the new-row line, get no value. Heights of rows
        ' in state Modified or Unchanged are shown in silver and made read-only, so only rows in
        ' other states, such as newly added ones, can have their height typed in.
        If Me.mVolumeTable IsNot Nothing AndAlso _
            e.RowIndex < Me.mVolumeTable.Count Then
            Dim mVolumeHData As DalnoLix.Entity.Config_Tank_H
            mVolumeHData = Me.mVolumeTable(e.RowIndex)
            Select Case e.ColumnIndex
                Case Me.xColumnVolumnHeight.Index
                    e.Value = mVolumeHData.fHeight
                    If mVolumeHData.mRowState = DataRowState.Modified _
                        OrElse mVolumeHData.mRowState = DataRowState.Unchanged Then
                        Me.xDataGridViewH.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).ReadOnly = True
                        Me.xDataGridViewH.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).Style.BackColor = Color.Silver
                    Else
                        Me.xDataGridViewH.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).ReadOnly = False
                        Me.xDataGridViewH.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).Style.BackColor = Color.White
                    End If
                Case Me.xColumnVolumeValue.Index
                    e.Value = mVolumeHData.fVolume
            End Select
        End If
    End Sub
    ''' <summary>
    ''' An edit on the row past the end of the list first creates a new entry for mTankGID and adds
    ''' it, so that row becomes a real list item before the value is written.
    ''' </summary>
    Private Sub xDataGridViewH_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridViewH.CellValuePushed
        If Me.mVolumeTable IsNot Nothing Then
            Dim mVolumeHData As DalnoLix.Entity.Config_Tank_H = Nothing
            If e.RowIndex >= Me.mVolumeTable.Count Then
                mVolumeHData = New DalnoLix.Entity.Config_Tank_H(mTankGID)
                Me.mVolumeTable.Add(mVolumeHData)
            Else
                mVolumeHData = Me.mVolumeTable(e.RowIndex)
            End If
            ' beginEdit and endEdit(True) bracket the change. endEdit runs in Finally, so the
            ' entry is closed even if parsing or the duplicate check throws.
            mVolumeHData.beginEdit()
            Try
                Select Case e.ColumnIndex
                    Case Me.xColumnVolumnHeight.Index
                        ' TryParse writes through the property, so text that does not parse sets
                        ' the height to 0.
                        Double.TryParse(CStr(e.Value), mVolumeHData.fHeight)
                        ' The count includes the edited entry itself, so more than 1 means another
                        ' entry for this tank has the same height. The cell gets an error text,
                        ' but the value is kept in the list.
                        If (From p As DalnoLix.Entity.Config_Tank_H In Me.mVolumeTable _
                                Where p.fTankGID = Me.mTankGID AndAlso p.fHeight = mVolumeHData.fHeight).LongCount > 1 Then
                            Me.xDataGridViewH.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "高度重复"
                        Else
                            Me.xDataGridViewH.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = Nothing
                        End If
                    Case Me.xColumnVolumeValue.Index
                        Double.TryParse(CStr(e.Value), mVolumeHData.fVolume)

                End Select
            Finally
                mVolumeHData.endEdit(True)
            End Try

            ' The chart is rebound after every pushed cell, so it always reflects the list.
            Me.xChartView1.DataSource = Me.mVolumeTable
            Me.xChartView1.DataBind()
        End If
    End Sub
    Private Sub xDataGridViewH_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
    Private Sub xDataGridViewH_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles xDataGridViewH.UserDeletingRow
        ' The new-row line has an index equal to Count, so only real entries are removed from the
        ' list.
        If e.Row.Index < Me.mVolumeTable.Count Then
            Me.mVolumeTable.RemoveAt(e.Row.Index)
        End If
    End Sub

#End Region


#Region "PressTable"
    ''' <summary>
    ''' Same handling as xDataGridViewH_DataError, applied to the pressure grid.
    ''' </summary>
    Private Sub xDataGridViewP_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles xDataGridViewP.DataError
        If TypeOf e.Exception Is ConstraintException Then
            MsgBox("高度项不能输入重复项", MsgBoxStyle.OkOnly, My.Resources.ProjectName)
            e.Cancel = True
        Else
            MsgBox(e.Exception.Message, MsgBoxStyle.OkOnly, My.Resources.ProjectName)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the volume grid but reads the pressure list. It takes its column indexes from the
    ''' volume grid's column objects, so it relies on this grid having height and value at the same
    ''' positions.
    ''' </summary>
    Private Sub xDataGridViewP_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridViewP.CellValueNeeded
        If Me.mPressTable IsNot Nothing AndAlso _
            e.RowIndex < Me.mPressTable.Count Then
            Dim mPressHData As DalnoLix.Entity.Config_Tank_P
            mPressHData = Me.mPressTable(e.RowIndex)
            Select Case e.ColumnIndex
                Case Me.xColumnVolumnHeight.Index
                    e.Value = mPressHData.fHeight
                    If mPressHData.mRowState = DataRowState.Modified _
                        OrElse mPressHData.mRowState = DataRowState.Unchanged Then
                        Me.xDataGridViewP.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).ReadOnly = True
                        Me.xDataGridViewP.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).Style.BackColor = Color.Silver
                    Else
                        Me.xDataGridViewP.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).ReadOnly = False
                        Me.xDataGridViewP.Rows(e.RowIndex).Cells(xColumnVolumnHeight.Index).Style.BackColor = Color.White
                    End If
                Case Me.xColumnVolumeValue.Index
                    e.Value = mPressHData.fVolume
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Mirrors xDataGridViewH_CellValuePushed for the pressure list: a new entry for the new-row
    ''' line, 0 for unparsable text, an error text for a repeated height, and the chart is rebound.
    ''' </summary>
    Private Sub xDataGridViewP_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridViewP.CellValuePushed
        If Me.mPressTable IsNot Nothing Then
            Dim mPressHData As DalnoLix.Entity.Config_Tank_P = Nothing
            If e.RowIndex >= Me.mPressTable.Count Then
                mPressHData = New DalnoLix.Entity.Config_Tank_P(mTankGID)
                Me.mPressTable.Add(mPressHData)
            Else
                mPressHData = Me.mPressTable(e.RowIndex)
            End If
            mPressHData.beginEdit()
            Try
                Select Case e.ColumnIndex
                    Case Me.xColumnVolumnHeight.Index
                        Double.TryParse(CStr(e.Value), mPressHData.fHeight)
                        If (From p As DalnoLix.Entity.Config_Tank_P In Me.mPressTable _
                                Where p.fTankGID = Me.mTankGID AndAlso p.fHeight = mPressHData.fHeight).LongCount > 1 Then
                            Me.xDataGridViewP.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "高度重复"
                        Else
                            Me.xDataGridViewP.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = Nothing
                        End If
                    Case Me.xColumnVolumeValue.Index
                        Double.TryParse(CStr(e.Value), mPressHData.fVolume)

                End Select
            Finally
                mPressHData.endEdit(True)
            End Try

            Me.xChartView2.DataSource = Me.mPressTable
            Me.xChartView2.DataBind()
        End If
    End Sub
    Private Sub xDataGridViewP_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles xDataGridViewP.UserDeletingRow
        ' The same guard skips the new-row line, whose index equals the list count.
        If e.Row.Index < Me.mPressTable.Count Then
            Me.mPressTable.RemoveAt(e.Row.Index)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Imports an INI-format text file into new lists that replace both current ones. The new list
    ''' objects do not carry the eChanged handlers that loadData attached to the earlier ones, so OK
    ''' is refreshed here by the explicit checkControl(True).
    ''' </summary>
    Private Sub xImportFromEntisC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xImportFromEntisC.Click
        Try

            Me.xDataGridViewH.AllowUserToAddRows = False
            Me.xDataGridViewP.AllowUserToAddRows = False
            Me.OpenFileDialog1.FileName = mTankName & ".txt"
            If Windows.Forms.DialogResult.OK = Me.OpenFileDialog1.ShowDialog() Then
                ' _FileName must be set before the load methods run, because GetIni reads from it.
                _FileName = Me.OpenFileDialog1.FileName
            Else
                Exit Sub
            End If
            If Me.OpenFileDialog1.CheckFileExists = False Then
                MsgBox("请正确选择您要导入的数据", vbOKOnly, Application.ProductName)
                Exit Sub
            End If
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.begin, "导入开始...")
            ' Pending grid edits are cancelled first so they are not pushed into the lists being
            ' replaced.
            Me.xDataGridViewH.CancelEdit()
            Me.xDataGridViewP.CancelEdit()
            Me.mVolumeTable = New Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_H)
            Me.mPressTable = New Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Tank_P)
            Me.xDataGridViewH.RowCount = 1
            Me.xDataGridViewP.RowCount = 1

            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "清除罐容表原数据...")
            Application.DoEvents()


            Me.loadEntisCVolumeTable()
            Me.xChartView1.DataSource = mVolumeTable
            Me.xChartView1.DataBind()
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "读取罐容表数据完成", EMMessageStatus.success)
            Application.DoEvents()
            Me.loadEntisCPTable()
            Me.xChartView2.DataSource = mPressTable
            Me.xChartView2.DataBind()
            Application.DoEvents()

            Me.checkControl(True)
        Catch ex As Exception
            MsgBox("数据读取有误,详细信息:" & ex.Message, vbOKOnly, Application.ProductName)
        Finally
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.end_ok, "导入结束...")
            Me.xDataGridViewH.AllowUserToAddRows = True
            Me.xDataGridViewP.AllowUserToAddRows = True
        End Try
    End Sub

    ''' <summary>
    ''' ANSI Windows profile-file functions. GetIni uses GetPrivateProfileString to read the tank
    ''' text file section by section.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias _
        "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName _
        As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As _
        Int32, ByVal lpFileName As String) As Int32
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias _
        "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName _
        As String, ByVal lpString As String, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Reads one key of a section from _FileName into a 101-character buffer. The API writes a
    ''' NUL-terminated value, which is empty when the key is missing, and the text before the first
    ''' NUL is returned. Values longer than 100 characters come back cut short.
    ''' </summary>
    Private Function GetIni(ByVal pAppName As String, ByVal pKeyName As String) As String
        Dim lRet As Integer
        Dim strBuffer As String
        strBuffer = New String(" "c, 101)
        lRet = GetPrivateProfileString(pAppName, pKeyName, _
            "", strBuffer, strBuffer.Length, _FileName)
        GetIni = Microsoft.VisualBasic.Left(strBuffer, InStr(strBuffer, Chr(0)) - 1)
    End Function
    Private _FileName As String
    ''' <summary>
    ''' Writes the [STRAPS] section: StrapNum with the entry count, then one numbered key per entry
    ''' starting at 1, with height formatted F0 and volume F3. For example, height 1234.6 and volume
    ''' 35.5 give "1=&lt;tab&gt;1235,&lt;tab&gt;35.500".
    ''' </summary>
    Private Sub writeEntisCVolumeTable(ByVal pStrBuilder As System.Text.StringBuilder)
        If pStrBuilder Is Nothing Then
            Exit Sub
        End If
        With pStrBuilder
            .AppendLine("[STRAPS]")
            .Append("StrapNum=").AppendLine(Me.mVolumeTable.Count)
            Dim mData As DalnoLix.Entity.Config_Tank_H
            For count As Integer = 1 To Me.mVolumeTable.Count
                mData = Me.mVolumeTable(count - 1)
                If mData IsNot Nothing Then
                    .Append(count).Append("=").Append(vbTab) _
                            .Append(mData.fHeight.ToString("F0")) _
                            .Append(",").Append(vbTab) _
                            .AppendLine(mData.fVolume.ToString("F3"))
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same layout as writeEntisCVolumeTable, under [HY_STRAPS] for the pressure list, which
    ''' loadEntisCPTable reads back.
    ''' </summary>
    Private Sub writeEntisCPTable(ByVal pStrBuilder As System.Text.StringBuilder)
        If pStrBuilder Is Nothing Then
            Exit Sub
        End If
        With pStrBuilder
            .AppendLine("[HY_STRAPS]")
            .Append("StrapNum=").AppendLine(Me.mPressTable.Count)
            Dim mData As DalnoLix.Entity.Config_Tank_P
            For count As Integer = 1 To Me.mPressTable.Count
                mData = Me.mPressTable(count - 1)
                If mData IsNot Nothing Then
                    .Append(count).Append("=").Append(vbTab) _
                            .Append(mData.fHeight.ToString("F0")) _
                            .Append(",").Append(vbTab) _
                            .AppendLine(mData.fVolume.ToString("F3"))
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Left-pads with tab characters up to pStrLength. For example, "12" with a length of 5 gives
    ''' three tabs followed by "12".
    ''' </summary>
    Private Function formatStrLength(ByVal pInStr As String, ByVal pStrLength As UShort) As String
        Return New String(Chr(Asc(vbTab)), pStrLength - pInStr.Length) & pInStr
    End Function

    ''' <summary>
    ''' Reads StrapNum from [STRAPS], then keys 1 to StrapNum, each split at the comma into height
    ''' and volume; for example, "1200,35.5" gives height 1200 and volume 35.5. A non-numeric count
    ''' or a missing key stops the load with a message and skips the RowCount update at the end,
    ''' while entries already added are kept.
    ''' </summary>
    Private Sub loadEntisCVolumeTable()


        Dim HTable As String = "STRAPS" '名
        Dim count As String = GetIni(HTable, "StrapNum")
        If Not IsNumeric(count) Then
            MsgBox("容积表格式错误，无法导入。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim nCount As Integer = Convert.ToInt32(count)
        Dim substr As String = ""
        Dim sum() As String
        Dim mH As DalnoLix.Entity.Config_Tank_H
        For i As Integer = 1 To nCount
            mH = New DalnoLix.Entity.Config_Tank_H
            substr = GetIni(HTable, i.ToString)
            If String.IsNullOrEmpty(substr) Then
                MsgBox("容积表第" & i.ToString & "行数据格式错误，无法导入。", MsgBoxStyle.OkOnly, mBase.appTitle)
                Exit Sub
            End If
            sum = Split(substr, ",")
            mH.fTankGID = Me._TankGID
            mH.fHeight = CDbl(sum(0))
            mH.fVolume = CDbl(sum(1))
            ' An entry whose height is already in the list is dropped, so the first occurrence of
            ' a height wins.
            If Not Me.mVolumeTable.Exists(Function(p As DalnoLix.Entity.Config_Tank_H) p.fHeight = mH.fHeight) Then
                Me.mVolumeTable.Add(mH)
            End If
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "正在读取罐容表数据...行" & _
                                                     i, EMMessageStatus.information)
        Next
        Me.xDataGridViewH.RowCount = Me.mVolumeTable.Count
    End Sub

    Private Sub loadEntisCPTable()


        ' Same procedure for [HY_STRAPS], read into the pressure list.
        Dim PTable As String = "HY_STRAPS" '名
        Dim PCount As String = GetIni(PTable, "StrapNum")
        If Not IsNumeric(PCount) Then
            MsgBox("静压修正表格式错误，无法导入。", MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        Dim nCount As Integer = Convert.ToInt32(PCount)
        Dim substr As String = ""
        Dim sum() As String
        Dim mP As DalnoLix.Entity.Config_Tank_P
        For i As Integer = 1 To nCount
            mP = New DalnoLix.Entity.Config_Tank_P
            substr = GetIni(PTable, i.ToString)
            If String.IsNullOrEmpty(substr) Then
                MsgBox("静压修正表第" & i.ToString & "行数据格式错误，无法导入。", MsgBoxStyle.OkOnly, mBase.appTitle)
                Exit Sub
            End If
            sum = Split(substr, ",")
            mP.fTankGID = Me._TankGID
            mP.fHeight = CDbl(sum(0))
            mP.fVolume = CDbl(sum(1))
            ' Duplicates are matched on tank GID and height; every entry read here carries
            ' _TankGID, so in effect only the height decides.
            If Not Me.mPressTable.Exists(Function(p As DalnoLix.Entity.Config_Tank_P) p.fTankGID = mP.fTankGID AndAlso p.fHeight = mP.fHeight) Then
                Me.mPressTable.Add(mP)
            End If
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.running, "正在读取静压表数据...行" & _
                                                     i, EMMessageStatus.information)
        Next
        Me.xDataGridViewP.RowCount = Me.mPressTable.Count
    End Sub

    ''' <summary>
    ''' Writes the volume section and then the pressure section to the chosen file as ASCII,
    ''' overwriting any existing file. Nothing is written when both lists are empty, although the
    ''' dialog has already set _FileName by then.
    ''' </summary>
    Private Sub xExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xExport.Click
        Try
            Me.xSaveFileDialog.InitialDirectory = Application.StartupPath
            Me.xSaveFileDialog.FileName = mTankName & ".txt"
            If Windows.Forms.DialogResult.OK = Me.xSaveFileDialog.ShowDialog() Then
                _FileName = Me.xSaveFileDialog.FileName
            Else
                Exit Sub
            End If
            If Me.mVolumeTable.Count = 0 AndAlso Me.mPressTable.Count = 0 Then
                MsgBox("没有可用的罐容表数据，无法导出文件.", MsgBoxStyle.OkOnly, mBase.appTitle)
                Exit Sub
            End If
            Dim mStrBuilder As New System.Text.StringBuilder
            Me.writeEntisCVolumeTable(mStrBuilder)
            Me.writeEntisCPTable(mStrBuilder)
            My.Computer.FileSystem.WriteAllText(Me._FileName, mStrBuilder.ToString, False, System.Text.Encoding.ASCII)
            MsgBox("文件" & Me._FileName & "已保存。", MsgBoxStyle.OkOnly, mBase.appTitle)
        Catch ex As Exception
            MsgBox("数据保存有误，详细信息:" & ex.Message, vbOKOnly, Application.ProductName)
        End Try
    End Sub

#Region "IRunControl"
    Public Sub bindEvent() Implements Entity.IRunControl.bindEvent

    End Sub

    Public Sub breakEvent() Implements Entity.IRunControl.breakEvent

    End Sub

    Public Sub disposeMe() Implements Entity.IRunControl.disposeMe

    End Sub

    Public Property mHalt As Boolean Implements Entity.IRunControl.mHalt

    Public Property mLoaded As Boolean Implements Entity.IRunControl.mLoaded

    ''' <summary>
    ''' Reloads both lists for _TankGID, refreshes OK and marks the form as loaded. Each call
    ''' fetches new list objects and attaches new eChanged handlers to them.
    ''' </summary>
    Public Sub run() Implements Entity.IRunControl.run
        Me.loadData()
        Me.checkControl(False)
        Me.mLoaded = True
    End Sub

#End Region
    ''' <summary>
    ''' Rebinds the volume chart to the current list; xBtnClearH_Click also calls this after
    ''' clearing the table.
    ''' </summary>
    Private Sub xChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xChartBtn1.Click
        Me.xChartView1.DataSource = Me.mVolumeTable
        Me.xChartView1.DataBind()
    End Sub

    ''' <summary>
    ''' Rebinds the pressure chart to the current list; xBtnClearP_Click also calls this after
    ''' clearing the table.
    ''' </summary>
    Private Sub xChartBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xChartBtn2.Click
        Me.xChartView2.DataSource = Me.mPressTable
        Me.xChartView2.DataBind()
    End Sub

    Private Sub volumeTableChanged(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.DBListChangedEventArgs(Of Entity.Config_Tank_H))
        ' When eChanged is raised on a thread other than the form's, the handler posts itself back
        ' to the UI thread with BeginInvoke. Only on the UI thread does it update the OK button.
        If Me.InvokeRequired Then
            Dim callback As EventHandler(Of Lorvinix.DBProxy.DBListChangedEventArgs(Of Entity.Config_Tank_H)) = AddressOf Me.volumeTableChanged
            Me.BeginInvoke(callback, New Object() {sender, e})
        Else
            Me.checkControl(True)
        End If
    End Sub
    Private Sub pressTableChanged(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.DBListChangedEventArgs(Of Entity.Config_Tank_P))
        ' Same UI-thread marshalling as volumeTableChanged, for changes to the pressure list.
        If Me.InvokeRequired Then
            Dim callback As EventHandler(Of Lorvinix.DBProxy.DBListChangedEventArgs(Of Entity.Config_Tank_P)) = AddressOf Me.pressTableChanged
            Me.BeginInvoke(callback, New Object() {sender, e})
        Else
            Me.checkControl(True)
        End If
    End Sub

    Private Sub FrmTankVolumeTable_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Brings the form in front of other windows when it is first shown.
        Me.BringToFront()
    End Sub
End Class
