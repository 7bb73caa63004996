''' <summary>
''' Shows one tank snapshot: the caller sets mSnapeRow before the form loads, Load copies each
''' reading into its control, and Close dismisses the dialog.
''' </summary>
Public Class FrmTankSnap
    ''' <summary>
    ''' Assign before showing the form, because Load reads it only once and later changes are not
    ''' shown.
    ''' </summary>
    Public mSnapeRow As TankSnapeData

    Private Sub FrmTankSnap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no snapshot row, every control keeps its designer default.
        If mSnapeRow Is Nothing Then Exit Sub
        With mSnapeRow
            ' A reading is copied only when it has a value, so a missing one leaves its control
            ' unchanged.
            If .fGOV.HasValue Then
                xGOV.mValue = .fGOV
            End If
            If .fHYCorrectionVol.HasValue Then
                xHY.mValue = .fHYCorrectionVol
            End If
            If .fLevel.HasValue Then
                xLevel.mValue = .fLevel
            End If
            If .fWeightInAir.HasValue Then
                ' Numeric readings become Text through Visual Basic's implicit conversion to
                ' string.
                xMassInAir.Text = .fWeightInAir.Value
            End If
            xProductName.Text = .fProductName
            If .fTemperature.HasValue Then
                xProductTem.Text = .fTemperature.Value
            End If
            If .fRefDensity.HasValue Then
                xRefDensity.Text = .fRefDensity.Value
            End If
            xTankName.Text = .fTankName
            If .fTGSV.HasValue Then
                xTGSV.Text = .fTGSV.Value
            End If
            If .fTOV.HasValue Then
                xTov.mValue = .fTOV
            End If
            If .fVCF.HasValue Then
                xVCF.Text = .fVCF.Value
            End If
            If .fWaterLevel.HasValue Then
                xWaterLevel.Text = .fWaterLevel.Value
            End If
            If .fWaterVolume.HasValue Then
                xWaterVolume.Text = .fWaterVolume.Value
            End If
        End With
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        ' For a form opened with ShowDialog, setting DialogResult closes it and returns Cancel to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
