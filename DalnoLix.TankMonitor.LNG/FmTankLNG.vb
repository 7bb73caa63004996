' Adds LNG-specific actions to the tank configuration form, each acting on the selected tank in
' mCurrentTank. Both actions refuse to run without a selected tank, open a modal dialog for it,
' and set _Change when that dialog returns OK.
Imports DevComponents.DotNetBar
Imports DalnoLix.Contracts.ITankMonitor
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Entity

Public Class FmTankLNG
    Inherits FmTankConfig

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub xCommandCreateGauge_Executed(ByVal sender As Object, ByVal e As EventArgs) Handles xCreateGauge.Click
        If mCurrentTank Is Nothing Then
            MsgBox(My.Resources.RSTankConfig.rsNeedSelectTankForCreateGauge, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        ' The condition filters gauge configs by the tank's GID, so any count above zero means a
        ' gauge already exists and stops a second one being created here.
        Using m_Gauge_ConfigDA As New TM_Gauge_ConfigDA(False)
            m_Gauge_ConfigDA.mCondition.fTankGID = mCurrentTank.fGID
            If m_Gauge_ConfigDA.mFunctions.getCount("fTankGID") > 0 Then
                MsgBox(My.Resources.RSTankConfig.rsGaugeHaveBeenCreated, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Return
            End If
        End Using
        Using fmCreateGauge As New FMCreateGaugeFromTank()
            fmCreateGauge.setTank(mCurrentTank)
            If fmCreateGauge.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                _Change = True
            End If
        End Using
    End Sub

    Protected Overrides Sub xBtnVolumeTable_Click(ByVal sender As Object, ByVal e As EventArgs)
        If mCurrentTank Is Nothing Then
            MsgBox(My.Resources.RSTankConfig.rsNeedSelectedTank, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If

        Dim fmVT As New FrmTankLNGVolumeTable()
        ' Errors from setting up or showing the dialog are shown and logged, and Finally disposes
        ' the form either way.
        Try
            fmVT.mTankName = mCurrentTank.fTankName
            fmVT.mTankGID = mCurrentTank.fGID
            If fmVT.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                _Change = True
            End If
        Catch ex As Exception
            MsgBox(My.Resources.RSTankConfig.rsConfigVolumeTableFailedPre & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            MyHub.mBase.mDebugLog.writerError("FrmTankLNG.VolumeTable_Click", ex)
        Finally
            fmVT.Dispose()
        End Try

        ' This runs after success or failure, but not after the early return when no tank is
        ' selected.
        Call checkControl(sender, e)
    End Sub

End Class
