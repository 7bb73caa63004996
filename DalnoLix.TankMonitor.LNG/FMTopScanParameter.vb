''' <summary>
''' A dialog that collects top-scan settings for a GaugeModbusRTULTD gauge and starts the scan. On
''' load it closes if the gauge is missing or is not an LTD gauge. Otherwise it keeps the gauge in
''' _LTDGauge and fills the start point from fDobberLevel. xBegin_Click copies the entered values
''' into the gauge's mData and then calls startTopScan. checkControl turns the start button on or
''' off whenever any input changes.
''' </summary>
Public Class FMTopScanParameter
    Property mGauge As GaugeBase
    Private Sub FMTopScanParameter_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If mGauge Is Nothing Then
            MsgBox("无有效仪表。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Me.Close()
            Exit Sub
        End If
        If TypeOf mGauge Is GaugeModbusRTULTD Then
            _LTDGauge = TryCast(mGauge, GaugeModbusRTULTD)
            ' The start point defaults to the current fDobberLevel, or 0 when that has no value.
            xBeginPoint.mValue = _LTDGauge.mData.fDobberLevel.GetValueOrDefault(0)
        Else
            MsgBox("当前窗体只能支持LTD仪表", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This is set only in Load, so if it is Nothing, xBegin_Click starts no scan.
    ''' </summary>
    Private _LTDGauge As GaugeModbusRTULTD
    Private Sub xBegin_Click(sender As Object, e As System.EventArgs) Handles xBegin.Click
        If _LTDGauge IsNot Nothing Then
            With _LTDGauge.mData
                .mTopScanFirstPoint = System.Convert.ToUInt16(xBeginPoint.mValue.GetValueOrDefault(0))
                .mTopScanIncrement = System.Convert.ToUInt16(xInterval.mValue.GetValueOrDefault(0))
                ' The distance is the absolute gap, so begin 500 and end 200 give 300.
                ' Convert.ToUInt16 throws if the gap exceeds 65535.
                .mTopScanTotalDistance = System.Convert.ToUInt16(Math.Abs(xEndPoint.mValue.GetValueOrDefault(0) - xBeginPoint.mValue.GetValueOrDefault(0)))
                ' Direction is 1 only when begin is nonzero and end is above it. For example,
                ' begin 200 and end 500 give 1, while begin 0 always gives 0.
                If xBeginPoint.mValue.GetValueOrDefault(0) = 0 Then
                    .mTopScanDirection = 0
                Else
                    If xEndPoint.mValue.GetValueOrDefault(0) <= xBeginPoint.mValue.GetValueOrDefault(0) Then
                        .mTopScanDirection = 0
                    Else
                        .mTopScanDirection = 1
                    End If
                End If
                .mTopScanDwellTime = CInt(xDwellTime.mValue.GetValueOrDefault(0))
                _LTDGauge.startTopScan(False)
            End With
        End If
        ' OK is returned even when no gauge was set and no scan started.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As System.Object, e2 As System.EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub checkControl(sender As Object, e As EventArgs) Handles xBeginPoint.eValueChanged, xDwellTime.eValueChanged, xEndPoint.eValueChanged, xInterval.eValueChanged
        ' All four inputs fire this handler, but only the interval decides the start button's
        ' state.
        If xInterval.mValue = 0 Then
            xBegin.Enabled = False
        Else
            xBegin.Enabled = True
        End If
    End Sub
End Class
