' Shows and edits three advanced settings held on MyHub.mBase: process priority, the
' high-performance flag and the system-config flag. loadData copies the stored values into the
' controls and sets mLoaded last, so the change events fired while filling them are ignored. After
' that, any edit sets a dirty flag and raises changed. saveData writes the settings back only when
' that flag is set, and it logs each old and new value.
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base

Public Class UCOptionAdvance

    Public Event changed As EventHandler

    ''' <summary>
    ''' The dirty flag is cleared only after a save succeeds, so a save that throws leaves it set
    ''' and the next save tries again.
    ''' </summary>
    Private _changed As YesNoResult = YesNoResult.createNo()  '是否已经被更改。。。

    Public Sub onChanged(sender As Object, e As EventArgs)
        _changed.setTrue()
        RaiseEvent changed(sender, e)
    End Sub

    Public Property mLoaded As Boolean

    Public Sub loadData()
        Dim enumpro As New DalnoLix.Entity.EnumProvider
        enumpro.bindCommPriority(cmbPriority)
        cmbPriority.SelectedValue = MyHub.mBase.processPriority
        xHighPerformance.Checked = MyHub.mBase.MyComputerHighPerformance
        xSystemConfig.Checked = MyHub.mBase.mGlobalProperty.mSystemConfigOK
        mLoaded = True
    End Sub

    Public Function checkReady() As YesNoResult
        Return YesNoResult.mYes
    End Function

    Private Sub cmbPriority_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPriority.SelectedIndexChanged
        ' _mLoaded is the backing field of the auto-property mLoaded.
        If Not _mLoaded Then Exit Sub
        onChanged(sender, e)
    End Sub

    Private Sub xHighPerformance_CheckedChanged(sender As Object, e As EventArgs) Handles xHighPerformance.CheckedChanged
        If Not _mLoaded Then Exit Sub
        onChanged(sender, e)
    End Sub

    Private Sub part_changed(sender As Object, e As EventArgs) Handles xSystemConfig.CheckedChanged
        If Not _mLoaded Then Exit Sub
        onChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Returns mDoNothing when nothing was edited since the last load or save.
    ''' </summary>
    Public Function saveData() As SuccessFailResult
        If _changed.isFalse Then
            Return SuccessFailResult.mDoNothing
        End If
        Try
            Dim xLogCol As New Dictionary(Of String, TwoValue(Of String))
            ' With no selected item the stored priority is left as it is and nothing about it is
            ' logged.
            If cmbPriority.SelectedItem IsNot Nothing Then
                ' Each log entry pairs the stored value with the new one, so it must be built
                ' before the assignment that follows.
                xLogCol.Add("ProcessPriority", New TwoValue(Of String)(MyHub.mBase.processPriority.ToString, CType(CInt(cmbPriority.SelectedValue), ProcessPriorityClass).ToString))
                MyHub.mBase.processPriority = CType(CInt(cmbPriority.SelectedValue), ProcessPriorityClass)
                MyHub.mBase.applyProcessPriority()
            End If
            ' Both check boxes are written and logged even if only one of them changed.
            xLogCol.Add("SystemConfigOK", New TwoValue(Of String)(MyHub.mBase.mGlobalProperty.mSystemConfigOK.ToString, xSystemConfig.Checked.ToString))
            MyHub.mBase.mGlobalProperty.mSystemConfigOK = xSystemConfig.Checked
            xLogCol.Add("MyComputerHighPerformance", New TwoValue(Of String)(MyHub.mBase.MyComputerHighPerformance.ToString, xHighPerformance.Checked.ToString))
            MyHub.mBase.MyComputerHighPerformance = xHighPerformance.Checked
            MyHub.mBase.mAppLog.addUserLog(EMLogType.Modify, ExtendModuleEnum.manager, My.Resources.rsChangedSystemOptionAdvance, xLogCol)
            '记录更改日志。。。
            _changed.setFalse()
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            ' The exception is logged and returned as a result, not rethrown.
            Return MyHub.mBase.createExceptionResultAndLog("{01D09297-31CE-469A-B1C3-54ACD941A020}", ex, "save failed")
        End Try
    End Function

    Private Sub UCOptionAdvance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '加载数据保存。。。
        loadData()
    End Sub
End Class
