''' <summary>
''' Edits the global ambient temperature, air pressure and local LG/RF values held in
''' MyHub.mBase.mGlobalProperty through a dialog. On load, loadData copies the stored values into
''' the controls and enables the xTMGlobal group only with permission. mLoaded is then set, so later
''' control events go through checkControl to enable OK. OK writes the values back through saveData
''' and closes with DialogResult.OK. Cancel closes without writing anything.
''' </summary>
Public Class FMGlobalParameter


    Public Sub loadData()
        xAmbientTem.Value = MyHub.mBase.mGlobalProperty.mAmbientTem
        xDisableGlobalAmbientTem.Checked = MyHub.mBase.mGlobalProperty.mDisableGlobalAmbientTem
        xAutoAirPressure.Checked = MyHub.mBase.mGlobalProperty.autoAirPressure
        xAirPressure.Value = MyHub.mBase.mGlobalProperty.airPressure
        xLocalLG.Value = MyHub.mBase.mGlobalProperty.mLocalLG
        xLocalRF.Value = MyHub.mBase.mGlobalProperty.mLocalRF
        xAirPressure.Enabled = Not xAutoAirPressure.Checked
        ' The OK button's Tag is the permission key. Without that permission xTMGlobal stays
        ' disabled, and saveData then writes nothing.
        If MyHub.mBase.checkPurview(Convert.ToString(xOK.Tag)) Then
            xTMGlobal.Enabled = True
        Else
            xTMGlobal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stays False until the Load handler finishes. Until then checkControl ignores changes, so the
    ''' value-changed events raised by loadData do not enable OK.
    ''' </summary>
    Property mLoaded As Boolean

    Private Sub xDisableGlobalAmbientTem_CheckedChanged(sender As Object, e As EventArgs) Handles xDisableGlobalAmbientTem.CheckedChanged
        xAmbientTem.Enabled = Not xDisableGlobalAmbientTem.Checked
        checkControl(sender, True)
    End Sub

    Public Sub saveData(pSaveToStorage As Boolean)
        If xTMGlobal.Enabled Then


            MyHub.mBase.mGlobalProperty.mAmbientTem = xAmbientTem.Value
            MyHub.mBase.mGlobalProperty.mDisableGlobalAmbientTem = xDisableGlobalAmbientTem.Checked
            MyHub.mBase.mGlobalProperty.autoAirPressure = xAutoAirPressure.Checked
            ' In automatic mode the stored airPressure is left untouched, so the value shown in
            ' the disabled box is not saved.
            If Not MyHub.mBase.mGlobalProperty.autoAirPressure Then
                MyHub.mBase.mGlobalProperty.airPressure = xAirPressure.Value
            End If
            MyHub.mBase.mGlobalProperty.mLocalLG = xLocalLG.Value
            MyHub.mBase.mGlobalProperty.mLocalRF = xLocalRF.Value
            MyHub.mBase.mGlobalProperty.save()
        End If
    End Sub


    Private Sub FMGlobalParameter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadData()
        ' Passing False leaves OK disabled until the user edits a value, while the Finally block
        ' still applies its check to xAutoAirPressure.
        checkControl(Me, False)
        mLoaded = True
    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        If checkReady() Then
            saveData(True)
            ' Setting DialogResult closes the form when it is shown modally.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        ' OK is disabled first, so every path that exits early leaves it off.
        xOK.Enabled = False

        Try
            If mLoaded AndAlso pIsChange Then
                xOK.Enabled = checkReady()
                xAirPressure.Enabled = Not xAutoAirPressure.Checked
                MyHub.mBase.setControlEnable(xOK)
            Else
                Exit Sub
            End If


        Finally
            ' Runs on every call, including the early Exit Sub, so each change re-applies this
            ' check to the auto-pressure box.
            MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xAutoAirPressure)
        End Try
    End Sub
    '檢查
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        ' Returns True for any input, so whether OK is enabled depends only on mLoaded and
        ' pIsChange.
        Return True
    End Function

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub xAutoAirPressure_CheckedChanged(sender As Object, e As EventArgs) Handles xAutoAirPressure.CheckedChanged
        xAirPressure.Enabled = Not xAutoAirPressure.Checked
        checkControl(sender, True)
    End Sub

    Private Sub x_ValueChanged(sender As Object, e As EventArgs) Handles xAmbientTem.ValueChanged, xLocalLG.ValueChanged, xLocalRF.ValueChanged
        checkControl(sender, True)
    End Sub

    Private Sub xAirPressure_ValueChanged(sender As Object, e As EventArgs) Handles xAirPressure.ValueChanged
        checkControl(sender, True)
    End Sub
End Class
