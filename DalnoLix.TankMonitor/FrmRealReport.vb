Imports DalnoLix.Entity.EnumTankMonitor
Imports Lorvinix.RDLFProxy
Imports Microsoft.Reporting.WinForms

Public Class FrmRealReport

    ''' <summary>
    ''' Holds the print document only while printReport runs; it is set back to Nothing once Print
    ''' returns.
    ''' </summary>
    Private _PrintDoc As EMFStreamPrintDocument


    Private Sub FrmGroupTank_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tank data is saved when the form loads, but only when the local instance is the server.
        If MyHub.mBase.mLocalIsServer Then
            MyHub.mModuleMain.mTankFarm.saveTankData(Nothing)
        End If
        MyHub.mBase.mSNControler.disableIfLessProfessional(xExport, "")
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' Disabling the button blocks a second click while the report renders. The Finally block
        ' re-enables it and clears the busy status even if createReport throws.
        btnSearch.Enabled = False
        Try
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Busy, "正在显示报表...")

            createReport(xTankSelect1.mTankGroupGID, xTankSelect1.mTankGroupName)

            MyHub.mBase.mAppLog.writeLog("查看罐区动态即时报表", MyHub.mModuleMain.getExtendKey())
        Finally
            btnSearch.Enabled = True
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.NotBusy, "")
        End Try
    End Sub

    Private Sub createReport(pGroupGID As Guid, pGroupName As String)
        ' Guid.Empty means no group is chosen, so every tank from the tank farm is bound.
        ' Otherwise only the tanks of that group are bound, passing False as the second argument.
        If pGroupGID = Guid.Empty Then
            TankDataBindingSource.DataSource = MyHub.mModuleMain.mTankFarm.getTankDataList()
        Else
            TankDataBindingSource.DataSource = MyHub.mModuleMain.mTankFarm.mTankGroup.getTankDataListByGroupGID(pGroupGID, False)
        End If

        Dim paras As New List(Of ReportParameter)
        paras.Add(New ReportParameter("paraGroupName", pGroupName))
        ' The operator parameter is the logged-in user's name, or a fixed label when no one is
        ' logged in.
        If MyHub.mBase.mUserManager.isLogin Then
            paras.Add(New ReportParameter("paraOperator", MyHub.mBase.mUserManager.userName))
        Else
            paras.Add(New ReportParameter("paraOperator", "系统定时"))
        End If
        paras.Add(New ReportParameter("warehouseName", MyHub.mBase.mGlobalProperty.getWarehouseName()))
        ' The parameters are set after the data source and before RefreshReport, so the refreshed
        ' report shows both.
        xReportViewerGroup.LocalReport.SetParameters(paras)

        xReportViewerGroup.RefreshReport()
    End Sub

    Public Sub exportReport()
        ' Always covers all tanks, whatever group is selected in xTankSelect1.
        createReport(Guid.Empty, "全部")

        Dim warnings() As Microsoft.Reporting.WinForms.Warning = Nothing
        Dim streamids() As String = Nothing
        Dim mimeType As String = String.Empty
        Dim encoding As String = String.Empty
        Dim extension As String = String.Empty

        ' The format comes from the module properties, and Render fills in extension, which the
        ' file name then uses.
        Dim bytes As Byte() = xReportViewerGroup.LocalReport.Render(MyHub.mModuleMain.mProperty.mRealReportExportFileFormat, Nothing, _
           mimeType, encoding, extension, streamids, warnings)

        ' The name is the current time down to the second, then a fixed label, then the rendered
        ' extension. FileMode.Create replaces any file of the same name, so two exports in the
        ' same second overwrite each other.
        Dim exportPath As String = String.Format(MyHub.mModuleMain.mProperty.mRealReportExportFilePath & "/{0}{1}.{2}", _
                                                 Date.Now.ToString("yyyy年MM月dd日HH时mm分ss秒"), "即时报表", extension)

        Using fs As New System.IO.FileStream(exportPath, IO.FileMode.Create)
            fs.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Public Sub printReport()
        Try
            createReport(Guid.Empty, "全部")

            ' Export renders the report to EMF pages, landscape with 0.15 margins on every side,
            ' and Print then sends those pages to the default printer.
            _PrintDoc = New EMFStreamPrintDocument(xReportViewerGroup.LocalReport, "")
            Dim devInfo As New Lorvinix.RDLFProxy.EMFDeviceInfo
            devInfo.MarginBottom = 0.15
            devInfo.MarginLeft = 0.15
            devInfo.MarginRight = 0.15
            devInfo.MarginTop = 0.15
            devInfo.Landscape = True
            _PrintDoc.Export(xReportViewerGroup.LocalReport, devInfo)
            _PrintDoc.Print()
            _PrintDoc = Nothing
        Catch ex As System.Drawing.Printing.InvalidPrinterException
            Throw New Exception("未安装默认打印机或默认打印机未正常连接", ex)
        End Try
    End Sub

    Private Sub xExport_Click(sender As Object, e As EventArgs) Handles xExport.Click
        ' Rather than exporting at once, this registers a report timer under a fixed GID.
        MyHub.mModuleMain.mTankTimer.createTimer("定时输出罐区即时报表", MyDefind.mRealReportExportTimerGID, EnumTankTimerType.ReportTimer)
    End Sub

    Private Sub xReportViewerGroup_ReportExport(sender As Object, e As ReportExportEventArgs) Handles xReportViewerGroup.ReportExport
        If String.IsNullOrEmpty(xTankSelect1.mTankGroupName) Then
            ' The display name is the form caption, then the group name or a fixed label, then the
            ' long date. The export device info repeats the print margins but does not set
            ' landscape.
            xReportViewerGroup.LocalReport.DisplayName = Text & ".全部." & Date.Now.ToLongDateString
        Else
            xReportViewerGroup.LocalReport.DisplayName = Text & "." & xTankSelect1.mTankGroupName & "." & Date.Now.ToLongDateString
        End If

        Dim devInfo As New EMFDeviceInfo
        devInfo.MarginBottom = 0.15
        devInfo.MarginLeft = 0.15
        devInfo.MarginRight = 0.15
        devInfo.MarginTop = 0.15
        e.DeviceInfo = devInfo.ToString
    End Sub

    Private Sub xClose_Click(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

End Class
