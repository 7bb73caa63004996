''' <summary>
''' Edits the polling settings of one serial-port configuration row (polling interval, maximum try
''' count and receive delay) in three numeric boxes. Assigning mComRow fills the boxes through
''' loadData. saveData copies the box values back onto the same row. Once loading has finished,
''' value changes and key presses in any box raise the changed event.
''' </summary>
Public Class UCProtocolPatrol
    Implements IFormPart

    Private _comRow As Config_SerialPort
    Public Property mComRow As Config_SerialPort
        Get
            Return _comRow
        End Get
        Set(value As Config_SerialPort)
            _comRow = value
            ' Nothing loads in the designer or for a null row. A detached row is only stored, so
            ' the boxes keep their previous values.
            If DesignMode = False AndAlso _comRow IsNot Nothing Then
                If _comRow.mRowState <> DataRowState.Detached Then
                    loadData()
                End If
            End If
        End Set
    End Property

    Public Event changed As EventHandler Implements IFormPart.changed

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData() Implements IFormPart.loadData
        If _comRow Is Nothing Then
            Return
        End If
        With _comRow
            ' The boxes are filled before _loaded becomes True, so the ValueChanged events these
            ' calls cause on a first load do not raise changed.
            NumericUpDownHelper.setValue(numInterval, .fPatrolInterval)
            NumericUpDownHelper.setValue(numWaitCount, .maxTryCount)
            NumericUpDownHelper.setValue(xReceiveDelay, .fReceiveDelay)
        End With
        _loaded = True
    End Sub

    Private _loaded As Boolean
    Public Property mLoaded As Boolean Implements IFormPart.mLoaded
        Get
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property


    Public Sub saveData(pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' checkReady has no checks and returns True, so this call never stops the save.
        checkReady(True)
        ' The values go into the row object only; pSaveToStorage does not change what this method
        ' does.
        With _comRow
            .fPatrolInterval = numInterval.Value
            .maxTryCount = numWaitCount.Value
            .fReceiveDelay = xReceiveDelay.Value
        End With
    End Sub

    Private Sub UCProtocolPatrol_Load(sender As Object, e As EventArgs) Handles Me.Load
        If DesignMode Then

        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three boxes. Changes made before the first load, or in the designer,
    ''' are ignored.
    ''' </summary>
    Private Sub numInterval_ValueChanged(sender As Object, e As EventArgs) Handles numInterval.ValueChanged, numWaitCount.ValueChanged, xReceiveDelay.ValueChanged
        If DesignMode Then Return
        If mLoaded = False Then Return
        checkControl(Me, True)
        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' Key releases also raise changed, so typing in a box is reported even before its value is
    ''' committed.
    ''' </summary>
    Private Sub numInterval_KeyUp(sender As Object, e As KeyEventArgs) Handles numInterval.KeyUp, numWaitCount.KeyUp, xReceiveDelay.KeyUp
        If DesignMode Then Return
        If mLoaded = False Then Return
        checkControl(Me, True)
        RaiseEvent changed(sender, e)
    End Sub

End Class
