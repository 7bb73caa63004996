' A WinForms control that asks an Enraf gauge for its error code and shows the result in a text
' box, which the user can then save to a file or clear. Clicking Get empties the box and starts
' the request on the gauge. The gauge's mission events are moved onto the UI thread; an error-code
' result is displayed and passed on through eMissionComplete. checkControl sets which buttons are
' enabled from the gauge state and whether the box holds text. Results are only handled after Load
' has set mLoaded.
Imports System.IO
Imports DalnoLix.Entity
''' <summary>
''' Enraf错误码
''' </summary>
Public Class UCEnrafErrorCode


    ''' <summary>
    ''' Lets errorCodeMeasuringComplete queue itself onto the UI thread with the same three
    ''' arguments.
    ''' </summary>
    Private Delegate Sub errorCodeMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
    Public Event changed As System.EventHandler
    Public Event eMissionComplete As measuringCompleteHandler

    ''' <summary>
    ''' WithEvents ties the Handles clause on _gauge_estatusChanged to whichever gauge is assigned,
    ''' so reassigning moves the subscription.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf
    Public Property mgauge() As GaugeEnraf
        Get
            Return _gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            _gauge = value
            ' Before Load the refresh is skipped; Load calls loadData itself.
            If mLoaded Then
                loadData()
            End If
        End Set
    End Property
    ''' <summary>
    ''' 仪表状态发生变化调用相应的委托处理
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        ' Gauge events may arrive on another thread; BeginInvoke re-enters this method on the UI
        ' thread without blocking the gauge.
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' Only error-code missions change the text, but every mission rechecks the buttons.
            If e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.GetEnrafErrorCode Then
                errorCodeMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
            End If
            checkControl(sender, True)
        End If
    End Sub
    ''' <summary>
    ''' Does nothing off the UI thread and needs mgauge to be set. Get is disabled while the gauge
    ''' reports direct communication; Save and Clear are enabled only when the box holds text.
    ''' </summary>
    Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If Me.InvokeRequired = False Then
            If mgauge.mIsCommDirectly Then
                xGet.Enabled = False
            Else
                xGet.Enabled = True
            End If
            If xError.Text.Length > 0 Then
                xSave.Enabled = True
                xClear.Enabled = True
            Else
                xSave.Enabled = False
                xClear.Enabled = False
            End If

        End If
    End Sub
    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function
    Public Sub loadData()
        checkControl(Me, False)
    End Sub

    Private _Loaded As Boolean
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        checkControl(Me, False)
    End Sub

    Private Sub xGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xGet.Click
        xGet.Enabled = False
        xClear.Enabled = False
        xError.Text = String.Empty
        mgauge.startGetErrorCode(False)
        ' Re-enables Get unless the gauge now reports direct communication, and keeps Save and
        ' Clear off because the box was just emptied.
        checkControl(Me, False)
    End Sub
    ''' <summary>
    ''' 错误码测量完毕
    ''' </summary>
    Private Sub errorCodeMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        ' Results that arrive before Load are dropped, not queued.
        If DesignMode = True Then Exit Sub
        If mLoaded = False Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New errorCodeMeasuringCompleteCaller(AddressOf errorCodeMeasuringComplete)
            Me.BeginInvoke(d, New Object() {pMessage, pValue, pResultStatus})
        Else
            ' If the value is "E12", the box shows "E12"; if it is Nothing or empty, pMessage is
            ' shown instead.
            If Not pValue Is Nothing AndAlso Not String.IsNullOrEmpty(pValue.ToString()) Then
                xError.Text = pValue.ToString
            Else
                xError.Text = pMessage
            End If
            ' Subscribers receive the raw message, value and status, not the displayed text.
            If Not eMissionCompleteEvent Is Nothing Then RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)
        End If
    End Sub
    Private Sub xButtonClearSPUError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClear.Click
        xError.Text = ""
        checkControl(Me, False)
    End Sub
    Private Sub xSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSave.Click
        If xSaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            IO.File.WriteAllText(xSaveFileDialog.FileName, xError.Text)
        End If
    End Sub

    Private Sub UCEnrafErrorCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = False Then
            loadData()
            ' mLoaded becomes true only after the first refresh, so earlier results are ignored.
            mLoaded = True
        End If
    End Sub

    Private Sub UCEnrafErrorCode_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Setting _gauge to Nothing detaches the WithEvents handler, so no further missions reach
        ' this control.
        changedEvent = Nothing
        eMissionCompleteEvent = Nothing
        _gauge = Nothing
        mLoaded = False
    End Sub
End Class
