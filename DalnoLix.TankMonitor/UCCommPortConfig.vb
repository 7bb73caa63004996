Imports System.IO.Ports
Imports Lorvinix.ShareModuleV200

''' <summary>
''' Serial-line settings of one channel, kept in the channel's extend (SerialPortExtendBase). The
''' layout and lists are DalnoLix's serial panel; this class reads and writes the channel extend
''' instead of a port row.
''' </summary>
Public Class UCCommPortConfig
    Inherits DalnoLix.UCCommPortConfig

    ''' <summary>
    ''' The extend edited; run shows it and saveData writes the selections back into it.
    ''' </summary>
    Public Property mSerialPort As Entity.SerialPortExtendBase

    ''' <summary>
    ''' Set by the owner while it closes, so late selection changes are ignored.
    ''' </summary>
    Public Property mHalt As Boolean

    ''' <summary>
    ''' Raised with changed, for owners that listen under this name.
    ''' </summary>
    Public Event eChanged As EventHandler

    Public Function run() As SuccessFailResult
        If Me.DesignMode Then Return SuccessFailResult.mDoNothingResult
        Try
            mLoaded = False
            fillLists()
            If mSerialPort IsNot Nothing Then
                With mSerialPort
                    If .fSerialPort IsNot Nothing Then
                        Me.boxCom.SelectedIndex = Me.boxCom.FindStringExact(.fSerialPort)
                    End If
                    Me.cmbBaudrate.SelectedValue = .baudRate
                    Me.boxParity.SelectedValue = .mParity
                    Me.boxFlowCtrl.SelectedValue = .mFlowCtrl
                    Me.boxDatabits.SelectedValue = .dataBits
                    Me.boxStopBits.SelectedValue = .mStopBits
                End With
            End If
            ' Set after the values are shown, so showing them reports no change.
            mLoaded = True
            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            Return SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function

    Private Sub fillLists()
        Dim lProvider As New DalnoLix.EnumProvider
        Me.boxCom.DataSource = lProvider.getActiveComList()
        Me.cmbBaudrate.DataSource = lProvider.getBaudRateList()
        Me.boxParity.DataSource = lProvider.getParityList()
        Me.boxFlowCtrl.DataSource = lProvider.getHandShakeTypeList()
        Me.boxDatabits.DataSource = lProvider.getDataBitsList()
        Me.boxStopBits.DataSource = lProvider.getStopBitsList()
    End Sub

    ''' <summary>
    ''' Yes when every list has a selection; otherwise No with the first missing item.
    ''' </summary>
    Public Overloads Function checkReady(sender As Object, pSubmit As Boolean) As YesNoResult
        Try
            MyBase.checkReady(True)
            Return YesNoResult.mYesResult
        Catch ex As Exception
            Return YesNoResult.createNo(ex.Message)
        End Try
    End Function

    Public Overloads Function saveData(pSaveToStorage As Boolean) As SuccessFailResult
        Dim lCheck As YesNoResult = checkReady(Me, pSaveToStorage)
        If Not lCheck.isTrue Then Return SuccessFailResult.createFailResult(lCheck.mInfo)
        With mSerialPort
            .fSerialPort = CStr(Me.boxCom.SelectedValue)
            .baudRate = CInt(Me.cmbBaudrate.SelectedValue)
            .mParity = CType(Me.boxParity.SelectedValue, Parity)
            .dataBits = CInt(Me.boxDatabits.SelectedValue)
            .mStopBits = CType(Me.boxStopBits.SelectedValue, StopBits)
            .mFlowCtrl = CType(Me.boxFlowCtrl.SelectedValue, Handshake)
        End With
        Return SuccessFailResult.mSuccessResult
    End Function

    Private Sub Me_changed(sender As Object, e As EventArgs) Handles Me.changed
        If mHalt Then Return
        RaiseEvent eChanged(sender, e)
    End Sub
End Class
