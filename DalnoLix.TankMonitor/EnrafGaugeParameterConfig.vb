''' <summary>
''' Shows the gauge-parameter dialog for one gauge configuration; on OK it calls mDBReg.save and
''' returns the dialog's mChanged flag.
''' </summary>
Public Class EnrafGaugeParameterConfig
    ''' <summary>
    ''' 配置外界探测
    ''' </summary>
    ''' <param name="pGaugeConfig"></param>
    ''' <remarks></remarks>
    Public Shared Function config(ByVal pGaugeConfig As TM_Gauge2) As Boolean
        Dim mDlgBox As New DlgGaugeParameter
        Try

            mDlgBox.mGaugeConfig = pGaugeConfig
            If mDlgBox.ShowDialog() = DialogResult.OK Then
                MyHub.mBase.mDBReg.save()
                ' Cancel returns False. A failed save is logged and shown, then returns False.
                ' Finally closes and disposes the dialog on every path.
                Return mDlgBox.mChanged
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("MeterConfig.MoreParameter", ex)
            MsgBox("无法保存设置:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Finally
            mDlgBox.Close()
            mDlgBox.Dispose()
        End Try
        Return False
    End Function
End Class
