''' <summary>
''' A settings form that, once loaded, fills its fields with two export addresses and a refresh
''' interval from the shared property object. On OK it writes the trimmed values back, saves them
''' and retunes the main timer; Cancel just closes.
''' </summary>
Public Class FMConfig
    Implements IRunControl

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        save()
    End Sub

    Public Property mLoaded As Boolean Implements IRunControl.mLoaded

    Public Sub bindEvent() Implements IRunControl.bindEvent

    End Sub

    Public Sub breakEvent() Implements IRunControl.breakEvent

    End Sub

    Public Sub disposeMe() Implements IRunControl.disposeMe
        Me.mHalt = True
        breakEvent()
    End Sub

    Public Property mHalt As Boolean Implements IRunControl.mHalt

    Private Sub loadData()
        ' Assigning these fields can raise the change handlers, which enable OK.
        Dim xProperty As MyProperty = MyHub.mMain.mProperty
        With xProperty
            xRealURL.Text = .mRealExportURL
            xRealInterval.Value = .mRealIntervalMinute
            xDailyURL.Text = .mDailyExportURL
        End With
    End Sub

    Private Sub save()
        Dim xProperty As MyProperty = MyHub.mMain.mProperty

        With xProperty
            ' Trimming drops surrounding spaces before the value is stored.
            .mRealExportURL = xRealURL.Text.Trim
            .mRealIntervalMinute = xRealInterval.Value
            .mDailyExportURL = xDailyURL.Text.Trim
            .save()
            ' The interval is stored in minutes, but the timer needs milliseconds, so 5 minutes
            ' becomes 1000 * 60 * 5 = 300000. The new interval applies to the running timer at
            ' once.
            MyHub.mMain.mTimer.Interval = 1000 * 60 * .mRealIntervalMinute
        End With

        MsgBox("设置保存成功,此设置立即生效,请确保设置正确", , MyHub.mBase.appTitle)
    End Sub

    Public Sub run() Implements IRunControl.run
        bindEvent()
        loadData()
    End Sub

    Private Sub x_TextChanged(sender As Object, e As EventArgs) Handles xRealURL.TextChanged, xRealInterval.ValueChanged, xDailyURL.TextChanged
        xOK.Enabled = True
    End Sub

    Private Sub FMConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        run()
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.Close()
    End Sub
End Class
