' A user control that edits a timer value kept as a string, in one of two forms: a relative form
' on tab xTabPageG (day, hour, minute, second) or a date form on tab xTabPageD (year through
' second). loadData spreads the stored string over the combo boxes and selects the matching tab.
' saveData validates the selected tab with checkReady and rebuilds the string through
' UserTimerBase. mLoaded gates both saving and the changed event, so selections made while loading
' are not reported as user edits.
Imports Lorvinix.ShareModel.User

Public Class UCTimerConfig

    Implements IFormPart

    Public Event changed As EventHandler Implements IFormPart.changed

    Public Sub checkControl(sender As Object, pIsChange As Boolean)

    End Sub

    ''' <summary>
    ''' Only the selected tab is checked. It is not ready when every combo box on it sits at index
    ''' 0, for example all four at their first entry. Otherwise it is ready only if none of them is
    ''' at -1, meaning nothing is selected.
    ''' </summary>
    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Dim lReady As Boolean
        Try
            If TabControl1.SelectedTab.Equals(xTabPageG) Then
                If xDay1.SelectedIndex = 0 AndAlso xHour1.SelectedIndex = 0 AndAlso xMinute1.SelectedIndex = 0 AndAlso xSecond1.SelectedIndex = 0 Then
                    lReady = False
                Else
                    lReady = (Not (xDay1.SelectedIndex < 0 OrElse xHour1.SelectedIndex < 0 OrElse xMinute1.SelectedIndex < 0 OrElse xSecond1.SelectedIndex < 0))
                End If


            Else
                If xYear2.SelectedIndex = 0 AndAlso xMonth2.SelectedIndex = 0 AndAlso xDay2.SelectedIndex = 0 AndAlso xHour2.SelectedIndex = 0 AndAlso xMinute2.SelectedIndex = 0 AndAlso xSecond2.SelectedIndex = 0 Then
                    lReady = False
                Else
                    lReady = xYear2.SelectedIndex >= 0 AndAlso xMonth2.SelectedIndex >= 0 AndAlso xDay2.SelectedIndex >= 0 AndAlso xHour2.SelectedIndex >= 0 AndAlso xMinute2.SelectedIndex >= 0 AndAlso xSecond2.SelectedIndex >= 0
                End If
            End If
        Catch ex As Exception
            ' With pThrowException, any failure during the check goes to the caller. Without it,
            ' the failure simply counts as not ready.
            If pThrowException Then
                Throw ex
            Else
                lReady = False
            End If
        End Try
        Return lReady
    End Function

    Public Sub loadData() Implements IFormPart.loadData
        ' An empty string resets both tabs to index 0, which checkReady treats as not ready.
        ' Otherwise a leading "G" selects the relative form, and any other first character is read
        ' as the date form.
        If String.IsNullOrEmpty(_TimerInfo) Then
            xDay1.SelectedIndex = 0
            xHour1.SelectedIndex = 0
            xMinute1.SelectedIndex = 0
            xSecond1.SelectedIndex = 0

            xYear2.SelectedIndex = 0
            xMonth2.SelectedIndex = 0
            xDay2.SelectedIndex = 0
            xHour2.SelectedIndex = 0
            xMinute2.SelectedIndex = 0
            xSecond2.SelectedIndex = 0

        ElseIf _TimerInfo(0) = "G"c Then
            ' FindStringExact returns -1 when the parsed text is not in the list. That leaves the
            ' combo box unselected, so checkReady reports not ready.
            xDay1.SelectedIndex = xDay1.FindStringExact(UserTimerBase.getDayString(_TimerInfo))
            xHour1.SelectedIndex = xHour1.FindStringExact(UserTimerBase.getHourString(_TimerInfo))
            xMinute1.SelectedIndex = xMinute1.FindStringExact(UserTimerBase.getMinuteString(_TimerInfo))
            xSecond1.SelectedIndex = xSecond1.FindStringExact(UserTimerBase.getSecondString(_TimerInfo))
            TabControl1.SelectTab(xTabPageG)
        Else

            xYear2.SelectedIndex = xYear2.FindStringExact(UserTimerBase.getYearString(_TimerInfo))
            xMonth2.SelectedIndex = xMonth2.FindStringExact(UserTimerBase.getMonthString(_TimerInfo))
            xDay2.SelectedIndex = xDay2.FindStringExact(UserTimerBase.getDayString(_TimerInfo))
            xHour2.SelectedIndex = xHour2.FindStringExact(UserTimerBase.getHourString(_TimerInfo))
            xMinute2.SelectedIndex = xMinute2.FindStringExact(UserTimerBase.getMinuteString(_TimerInfo))
            xSecond2.SelectedIndex = xSecond2.FindStringExact(UserTimerBase.getSecondString(_TimerInfo))
            TabControl1.SelectTab(xTabPageD)
        End If
        ' mLoaded is set only after the combo boxes are filled, so the SelectedIndexChanged events
        ' raised above exit early and do not raise changed.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Private Function createTimerString() As String
        ' The selected tab alone decides the format. Values on the other tab are ignored.
        If TabControl1.SelectedTab.Equals(xTabPageG) Then
            Return UserTimerBase.createGTimeString(CStr(xDay1.SelectedItem), CStr(xHour1.SelectedItem), CStr(xMinute1.SelectedItem), CStr(xSecond1.SelectedItem))
        Else
            Return UserTimerBase.createDTimeString(CStr(xYear2.SelectedItem), CStr(xMonth2.SelectedItem), CStr(xDay2.SelectedItem), CStr(xHour2.SelectedItem), CStr(xMinute2.SelectedItem), CStr(xSecond2.SelectedItem))

        End If
    End Function

    Dim _TimerInfo As String
    Public Property mTimerInfo As String
        Get
            Return _TimerInfo
        End Get
        Set(ByVal value As String)
            _TimerInfo = value
            ' An empty value only clears the field and does not reload, so the combo boxes keep
            ' their previous selections.
            If Not DesignMode Then
                If Not String.IsNullOrEmpty(value) Then
                    loadData()
                End If
            End If
        End Set
    End Property


    Dim _Loaded As Boolean = False
    Public Property mLoaded As Boolean Implements IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' Nothing is saved before loadData has run. When the tab is not ready, _TimerInfo keeps
        ' its old value. checkReady(True) lets a failing check propagate to the caller.
        If Not mLoaded Then Return
        If checkReady(True) Then

            _TimerInfo = createTimerString()
            UserTimerBase.parseTimer(_TimerInfo)
        End If
    End Sub


    ''' <summary>
    ''' One handler serves all ten combo boxes, and the sender tells which one changed.
    ''' </summary>
    Private Sub x_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles xDay1.SelectedIndexChanged, xHour1.SelectedIndexChanged, xMinute1.SelectedIndexChanged, xSecond1.SelectedIndexChanged, xYear2.SelectedIndexChanged, xMonth2.SelectedIndexChanged, xDay2.SelectedIndexChanged, xHour2.SelectedIndexChanged, xMinute2.SelectedIndexChanged, xSecond2.SelectedIndexChanged
        If Not mLoaded Then Exit Sub
        If DesignMode Then Exit Sub
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub

    Private Sub TimerConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        xYear2.Items.Clear()
        xYear2.Items.Add("XXXX")
        ' The year list runs from the current year to twenty years ahead, after "XXXX" at index 0.
        ' For example, in year N the items are XXXX, N, N+1 … N+20.
        For i = 0 To 20
            xYear2.Items.Add(String.Format("{0:0000}", Date.Now.Year + i))
        Next
        ' loadData runs after the year list is filled, so FindStringExact can match the stored
        ' year.
        If Not DesignMode Then
            loadData()
        End If
    End Sub
End Class
