''' <summary>
''' Opens the Modbus gauge dialog on the given gauge and returns the dialog's mChanged flag once it
''' closes. Any exception is logged, shown in a message box and gives False.
''' </summary>
Public Class ModbusGaugeParameterConfig
    Public Shared Function config(ByVal pCurrentGauge As TM_Gauge2) As Boolean
        Using tDialog As New DlgModbusGauge()
            Try
                tDialog.mGaugeBase = pCurrentGauge
                tDialog.ShowDialog()
                Return tDialog.mChanged
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError("MeterConfig.MoreParameter", ex)
                MsgBox(ex.Message, , MyHub.mBase.appTitle)
                Return False
            End Try
        End Using

    End Function

End Class
