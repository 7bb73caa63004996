Imports Microsoft.Office.Interop

''' <summary>
''' Reads a tank's volume table (and, when asked, its pressure table) from an Excel sheet for the
''' volume table form (FrmTankLNGVolumeTable.btnExcel_Click). The user picks the file, rows, columns
''' and unit factors in FrmVolumeInputExcel; the first visible sheet is read.
''' </summary>
Public Class TankVolumeTableHelper

    ''' <summary>
    ''' The outer result fails only on an error; mValue1 holds the volume table (DoNothing when the
    ''' dialog is cancelled or no volume rows are given), mValue2 the pressure table (DoNothing unless
    ''' pPressShow). An empty or non-numeric cell fails that table; the rows read so far are dropped.
    ''' In append mode the read rows follow the current table (pVolumeTable, pPressTable).
    ''' </summary>
    Public Shared Function importFromExcel(pTankGID As Guid,
                                           pVolumeTable As DBList(Of DalnoLix.Entity.Config_Tank_H),
                                           pPressShow As Boolean,
                                           pPressTable As DBList(Of DalnoLix.Entity.Config_Tank_P)) As SuccessFailResult(Of TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P))))
        Dim lVolume As SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)) = SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)).createDoNothingResult("")
        Dim lPress As SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)) = SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)).createDoNothingResult("")
        Dim frm As New FrmVolumeInputExcel
        frm.mVolumeShow = True
        frm.mPressShow = pPressShow
        If frm.ShowDialog() <> DialogResult.OK Then
            Return SuccessFailResult(Of TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))).createSuccessResult(New TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))(lVolume, lPress))
        End If

        ' Excel instances already running belong to the user and are left alone afterwards.
        Dim lExcelBefore As List(Of Integer) = System.Diagnostics.Process.GetProcessesByName("Excel").Select(Function(p) p.Id).ToList
        Dim mExcel As Excel.Application = New Excel.Application
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, "导入开始,读取Excel文件...")
            Dim vBook As Excel.Workbook = mExcel.Workbooks.Open(frm.excelPath, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing, [Type].Missing)
            Dim vSheet As Excel.Worksheet = Nothing
            ' The first visible sheet is used; hidden sheets are skipped.
            For Each vSt As Excel.Worksheet In vBook.Sheets
                If vSt.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                    vSheet = vSt
                    Exit For
                End If
            Next
            If vSheet Is Nothing Then
                Return SuccessFailResult(Of TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))).createFailResult("Excel文件无可用数据表.")
            End If

            If frm.mVolumeRowBegin > 0 Then
                Dim lTable As DBList(Of DalnoLix.Entity.Config_Tank_H)
                If frm.mAppendVolume = False OrElse pVolumeTable Is Nothing Then
                    lTable = New DBList(Of DalnoLix.Entity.Config_Tank_H)
                Else
                    lTable = New DBList(Of DalnoLix.Entity.Config_Tank_H)(pVolumeTable)
                End If
                lVolume = readRows(vSheet, "罐容表", frm.mVolumeRowBegin, frm.mVolumeRowEnd, frm.mColHeight, frm.mColValue,
                                   getRowStep(frm, "xSeparateVolume", "xSeparateNumVolume"), frm.mVolumeHeightUnitChange, frm.mVolumeUnitChange, lTable,
                                   Function(pHeight As Decimal, pVolume As Decimal)
                                       Dim vData As New DalnoLix.Entity.Config_Tank_H
                                       vData.fHeight = pHeight
                                       vData.fVolume = pVolume
                                       vData.fTankGID = pTankGID
                                       Return vData
                                   End Function, Function(p As DalnoLix.Entity.Config_Tank_H) p.fHeight)
            End If
            If pPressShow AndAlso frm.mPressRowBegin > 0 Then
                Dim lTable As DBList(Of DalnoLix.Entity.Config_Tank_P)
                If frm.mAppendPress = False OrElse pPressTable Is Nothing Then
                    lTable = New DBList(Of DalnoLix.Entity.Config_Tank_P)
                Else
                    lTable = New DBList(Of DalnoLix.Entity.Config_Tank_P)(pPressTable)
                End If
                lPress = readRows(vSheet, "静压表", frm.mPressRowBegin, frm.mPressRowEnd, frm.mPColHeight, frm.mPColValue,
                                  getRowStep(frm, "xSeparatePress", "xSeparateNumPress"), frm.mPressHeightUnitChange, frm.mPressVolumeUnitChange, lTable,
                                  Function(pHeight As Decimal, pVolume As Decimal)
                                      Dim vData As New DalnoLix.Entity.Config_Tank_P
                                      vData.fHeight = pHeight
                                      vData.fVolume = pVolume
                                      vData.fTankGID = pTankGID
                                      Return vData
                                  End Function, Function(p As DalnoLix.Entity.Config_Tank_P) p.fHeight)
            End If
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "读取罐容表数据完成")
            Return SuccessFailResult(Of TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))).createSuccessResult(New TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))(lVolume, lPress))
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("TankVolumeTableHelper.importFromExcel", ex)
            Return SuccessFailResult(Of TwoParameter(Of SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_H)), SuccessFailResult(Of DBList(Of DalnoLix.Entity.Config_Tank_P)))).createFailResult(ex.Message)
        Finally
            mExcel.Workbooks.Close()
            mExcel.Quit()
            GC.Collect()
            killExcelProcess(lExcelBefore)
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyFinished, "导入结束...")
        End Try
    End Function

    ''' <summary>
    ''' With row spacing on, the step is 1 plus at least 1: a spacing of 2 from row 5 reads rows 5, 8,
    ''' 11. The spacing boxes are the dialog's own controls, found by name.
    ''' </summary>
    Private Shared Function getRowStep(pForm As Form, pCheckName As String, pNumberName As String) As Integer
        Dim lCheck = TryCast(pForm.Controls.Find(pCheckName, True).FirstOrDefault, CheckBox)
        Dim lNumber = TryCast(pForm.Controls.Find(pNumberName, True).FirstOrDefault, NumericUpDown)
        If lCheck Is Nothing OrElse lNumber Is Nothing OrElse Not lCheck.Checked Then Return 1
        Return 1 + Convert.ToInt32(Math.Max(1, lNumber.Value))
    End Function

    ''' <summary>
    ''' A height equal to the previous row's is skipped, and so is a height the table already holds
    ''' (the first one wins). Height and value are scaled by the dialog's factors and rounded to the
    ''' default length and volume units: 1.25 with a height factor of 1000 gives 1250.
    ''' </summary>
    Private Shared Function readRows(Of T As {EntityBase, New})(pSheet As Excel.Worksheet, pTableName As String,
                                             pRowBegin As Integer, pRowEnd As Integer, pColHeight As String, pColValue As String,
                                             pStep As Integer, pHeightFactor As Decimal, pValueFactor As Decimal,
                                             pTable As DBList(Of T), pCreate As Func(Of Decimal, Decimal, T), pHeightOf As Func(Of T, Decimal)) As SuccessFailResult(Of DBList(Of T))
        Dim mLastHeightValue As Decimal = -1
        For vRow As Integer = pRowBegin To pRowEnd Step pStep
            ' The cell address is the column letters joined to the row number: "B" and 12 give "B12".
            Dim h As Excel.Range = pSheet.Range(String.Concat(pColHeight, vRow.ToString), [Type].Missing)
            Dim v As Excel.Range = pSheet.Range(String.Concat(pColValue, vRow.ToString), [Type].Missing)
            If h.Value2 Is Nothing OrElse v.Value2 Is Nothing OrElse Not IsNumeric(h.Value2) OrElse Not IsNumeric(v.Value2) Then
                Return SuccessFailResult(Of DBList(Of T)).createFailResult("Excel " & pTableName & "数据::" & vRow.ToString & "行数据不完整.")
            End If
            Dim mHeightValue As Decimal = Decimal.Parse(h.Value2.ToString)
            Dim mValue As Decimal = Decimal.Parse(v.Value2.ToString)
            If mHeightValue = mLastHeightValue Then Continue For
            mLastHeightValue = mHeightValue
            Try
                Dim vHeight As Decimal = MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.length, mHeightValue * pHeightFactor)
                If pTable.Exists(Function(p As T) pHeightOf(p) = vHeight) Then Continue For
                pTable.Add(pCreate(vHeight, MyHub.mModuleMain.mUnitManager.roundNumberByDefaultUnitClass(DalnoLix.Contracts.Base.EMUnitClass.volume, mValue * pValueFactor)))
            Catch ex As Exception
                ' Yes skips only this row; No stops reading and keeps the rows read so far.
                If MsgBox("添加" & pTableName & "数据,高度：" & mHeightValue & "体积：" & mValue & "出现错误：" & ex.Message & ",是否继续添加后续数据", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.Yes Then
                    Continue For
                Else
                    Exit For
                End If
            End Try
            If vRow Mod 100 = 0 Then
                MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "正在读取" & pTableName & "数据...行" & CStr(vRow))
            End If
        Next
        Return SuccessFailResult(Of DBList(Of T)).createSuccessResult(pTable)
    End Function

    Private Shared Sub killExcelProcess(pKeep As List(Of Integer))
        Try
            For Each myprocess1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName("Excel")
                If pKeep.Contains(myprocess1.Id) Then Continue For
                If Not myprocess1.CloseMainWindow() Then myprocess1.Kill()
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
