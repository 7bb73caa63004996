' Lets the user choose how the real-time report is exported, either to a file in a chosen folder
' and format or to print. The choice is stored in MyHub.mModuleMain.mProperty as mode 1 or 2.
' loadData fills the controls from those properties, and saveData validates the folder through
' checkReady before writing them back. User edits raise changed, but only after loading has
' finished. checkControl keeps the file-related controls enabled only while file export is
' checked.
Imports DalnoLix.Entity

Public Class UCOptionsExportRealReport : Implements DalnoLix.Entity.IFormPart

    ''' <summary>
    ''' 保存或checkREady失败后发生
    ''' </summary>
    Public Event changed(ByVal obj As Object, ByVal e As EventArgs) Implements DalnoLix.Entity.IFormPart.changed

    Private _Loaded As Boolean = False

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        xBrowse.Enabled = xExportFile.Checked
        xBrowseLab.Enabled = xExportFile.Checked
        xFile.Enabled = xExportFile.Checked
        xCMBFormat.Enabled = xExportFile.Checked
        xCMBFormatLab.Enabled = xExportFile.Checked

        xExportPrintlab.Enabled = xExportPrint.Checked
    End Sub

    ''' <summary>
    ''' An empty path passes. A path that is not an existing directory fails, returning False or
    ''' rethrowing when pThrowException is set.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.IFormPart.checkReady
        Try

            If (String.IsNullOrEmpty(xFile.Text) = False) Then
                If System.IO.Directory.Exists(xFile.Text) = False Then
                    Throw New Entity.FormPartException("您选择的输出文件夹不存在。")
                End If
            End If

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Public Sub loadData() Implements DalnoLix.Entity.IFormPart.loadData
        With MyHub.mModuleMain.mProperty
            ' Mode 1 checks file export and mode 2 checks print. Any other stored value leaves
            ' both unchecked.
            xExportFile.Checked = .mRealReportExportMode = 1
            xExportPrint.Checked = .mRealReportExportMode = 2
            xCMBFormat.SelectedItem = .mRealReportExportFileFormat
            xFile.Text = .mRealReportExportFilePath
        End With

        ' On the first load mLoaded is still False while the controls above are set, so their
        ' change handlers do not raise changed.
        mLoaded = True

        checkControl(Me, False)
    End Sub

    Public Property mLoaded() As Boolean Implements DalnoLix.Entity.IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean) Implements DalnoLix.Entity.IFormPart.saveData
        If mLoaded Then
            ' This throws FormPartException for a missing folder, so nothing is written.
            checkReady(True)
            With MyHub.mModuleMain.mProperty
                If xExportFile.Checked Then
                    .mRealReportExportMode = 1
                    .mRealReportExportFileFormat = xCMBFormat.Text
                    ' The path is stored only if it exists, so an empty path keeps the previously
                    ' saved one.
                    If System.IO.Directory.Exists(xFile.Text) Then
                        .mRealReportExportFilePath = xFile.Text
                    End If

                Else
                    ' Every case other than file export is saved as mode 2, whether or not print
                    ' is checked.
                    .mRealReportExportMode = 2
                End If
            End With
        End If
    End Sub

    Private Sub FrmOptionsExportRealReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This gives the format combo a default selection before loadData applies the stored
        ' format.
        xCMBFormat.SelectedIndex = 0

        ' loadData is skipped in the designer because it reads MyHub.
        If Me.DesignMode = False Then
            loadData()
        End If
    End Sub

    Private Sub xExportPrint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xExportPrint.CheckedChanged
        If Me.DesignMode = False AndAlso Me.mLoaded Then
            RaiseEvent changed(sender, e)
        End If

        checkControl(sender, True)
    End Sub

    Private Sub xBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBrowse.Click
        If xFolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xFile.Text = xFolderBrowser.SelectedPath

            ' Unlike the other handlers, this raises changed whether or not loading has finished,
            ' but only when the dialog returns OK.
            RaiseEvent changed(sender, e)
            checkControl(sender, True)
        End If

    End Sub

    Private Sub xCMBFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCMBFormat.SelectedIndexChanged
        If Me.DesignMode = False AndAlso Me.mLoaded Then
            RaiseEvent changed(sender, e)
        End If

        checkControl(sender, True)
    End Sub
End Class
