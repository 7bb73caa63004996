' Adds two actions to the tank form, each working on the selected tank in mCurrentTank and
' stopping with a message if none is selected. One creates a gauge for the tank, and the other
' opens its volume table. Each opens a modal dialog and sets _Change only when that dialog returns
' OK.
Imports DalnoLix.TankMonitor

Public Class FmTankLNG

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "内部创建仪表"
    Private Sub xCommandCreateGauge_Executed(ByVal sender As Object, ByVal e As EventArgs) Handles xCreateGauge.Click
        If mCurrentTank Is Nothing Then
            MsgBox("请选择要创建仪表的罐。", , MyHub.mBase.appTitle)
            Exit Sub
        End If
        ' Counts gauge configuration rows whose fTankGID matches the selected tank; any match
        ' blocks creation before the dialog opens.
        Using nTMGauge As New TM_Gauge_ConfigDA(False)
            nTMGauge.mCondition.fTankGID = mCurrentTank.fGID
            If nTMGauge.mFunctions.getCount("fTankGID") > 0 Then
                MsgBox("当前罐已创建仪表,无法重新创建,若要重新创建此罐的仪表,请删除跟此罐关联的仪表。", , MyHub.mBase.appTitle)
                Exit Sub
            End If
        End Using
        Using nFm As New FMCreateGaugeFromTank
            nFm.setTank(mCurrentTank)
            If nFm.ShowDialog = Windows.Forms.DialogResult.OK Then
                _Change = True
            End If
        End Using
    End Sub
#End Region

#Region "容量表配置"
    Protected Overrides Sub xBtnVolumeTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If mCurrentTank Is Nothing Then
            MsgBox("请选择对应的罐记录.", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        ' Created outside Try so Finally can still close and dispose it if setup or ShowDialog
        ' throws.
        Dim nTable As New FrmTankLNGVolumeTable
        Try
            nTable.mTankName = mCurrentTank.fTankName
            nTable.mTankGID = mCurrentTank.fGID
            If nTable.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me._Change = True
            End If
        Catch ex As Exception
            ' The error is shown and logged but not rethrown, so checkControl still runs
            ' afterwards.
            MsgBox("配置罐容表出错。" & ex.Message(), MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTank.罐容表", ex)
        Finally
            nTable.Close()
            nTable.Dispose()
        End Try
        ' Runs after OK, after cancel, or after a caught error.
        checkControl(sender, e)
    End Sub
#End Region
End Class
