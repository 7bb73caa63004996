' A settings form whose Load event runs run(), which fills the user task list and four cache list
' controls from the host's connection string and then re-enables the OK and task-config buttons
' through the host's right manager. OK saves the shared MyHub.mConfig to the database and closes
' the form, and Cancel only closes it. Each cache control's config-changed event copies that
' control's log entries into the host's user log.
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Public Class FMConfig
    Public mLoaded As Boolean
    Public mHalt As Boolean

    Sub New()

        Me.EnableGlass = False

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        ' save reports success or failure in its own message box and catches every exception, so
        ' the form closes after the message in every case.
        save()
        Me.Close()
    End Sub

    Private Sub checkControl(ByVal pIsChanged As Boolean)
        ' pIsChanged is ignored, so every call, whether from run or a change handler, enables both
        ' buttons the same way.
        MyHub.mMain.mHost.getUserManager.getRightManager.setControlEnable(xOK, True)
        MyHub.mMain.mHost.getUserManager.getRightManager.setControlEnable(xUserTaskConfig, True)
    End Sub

    Public Sub bindEvent()

    End Sub
    Public Sub breakEvent()

    End Sub
    Public Sub disposeMe()

        mHalt = True
        breakEvent()

    End Sub
    Private Sub loadData()
        loadUserTask()
        loadxTankOilStatus()
        loadTaskObject()
        loadStoreType()
        loadBaoShui()
    End Sub
    Private Sub loadUserTask()


        ' Clearing DataSource before setting DisplayMember and the new list makes the list box
        ' rebind instead of keeping the earlier binding.
        xUserTasks.DataSource = Nothing
        xUserTasks.DisplayMember = "mUserTaskName"
        xUserTasks.DataSource = MyHub.mConfig.mUserTaskConfig.getNormalUserTaskList
    End Sub
    Private Sub loadBaoShui()
        xBaoShui.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)

    End Sub
    Private Sub loadStoreType()
        xStoreType.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)

    End Sub
    Private Sub loadTaskObject()
        xTaskObject.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
    End Sub
    Private Sub loadxTankOilStatus()
        xTankOilStatus.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
    End Sub


    Private Sub save()
        Try

            ' The whole shared configuration object is saved, not only the values shown on this
            ' form; on failure, mInfo is appended to the message.
            Dim xResult As SuccessFailResult = MyHub.mConfig.save(MyHub.mMain.mHost.getConnectionProvider.connectionString)

            If xResult.mResult = EMSuccessFail.resultSuccess Then
                MsgBox("设置保存成功,此设置立即生效,请确保设置正确", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Else
                MsgBox("设置保存失败" & xResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If

        Catch ex As Exception
            ' The exception is written to the debug log with a context label before the user sees
            ' its message.
            MyHub.mMain.mHost.saveDebugLog(Me, ex, "保存配置信息")
            MsgBox("保存配置信息时出现错误：" & ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        End Try

    End Sub

    Public Sub run()
        bindEvent()
        loadData()
        checkControl(False)
    End Sub


    Private Sub x_TextChanged(sender As Object, e As EventArgs)

        checkControl(True)
    End Sub

    Private Sub FMConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        run()

    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.Close()
    End Sub

    Private Sub xWarehouseCode_TextChanged(sender As Object, e As EventArgs)
        checkControl(True)

    End Sub

    Private Sub xRemoteURL_TextChanged(sender As Object, e As EventArgs)
        checkControl(True)

    End Sub

    Private Sub xLocalIP_SelectedIndexChanged(sender As Object, e As EventArgs)
        checkControl(True)

    End Sub

    Private Sub xRealInterval_ValueChanged(sender As Object, e As EventArgs) Handles xRealInterval.ValueChanged
        checkControl(True)
    End Sub


    Private Sub xUserTaskConfig_Click(sender As Object, e As EventArgs) Handles xUserTaskConfig.Click
        ' Using disposes the dialog, and loadUserTask runs after ShowDialog returns so the task
        ' manager's edits appear in the list.
        Using xFrm As New FMUserTaskManager
            xFrm.ShowDialog()
            loadUserTask()
        End Using


    End Sub


    Private Sub xTaskObject_eConfigChanged(sender As Object, e As EventArgs) Handles xBaoShui.eConfigChanged, xTaskObject.eConfigChanged, xTankOilStatus.eConfigChanged, xStoreType.eConfigChanged
        ' One handler serves four controls, so the sender is type-checked before its log list is
        ' read.
        If TypeOf sender Is ListControlCache Then
            Dim xList = DirectCast(sender, ListControlCache).getLogInfoList
            ' Nothing is logged on a failed read or an empty list; two entries give two user-log
            ' rows, each prefixed with the current user name.
            If xList.mResult = EMSuccessFail.resultSuccess AndAlso xList.mValue.Count > 0 Then
                For Each xLog In xList.mValue
                    Dim xInfo As String = "用户:" & MyHub.mMain.mHost.getUserManager.getUserName & xLog.mValue2
                    MyHub.mMain.mHost.addUserLog(xLog.mValue1, ExtendModuleEnum.Module_CacheConfig, xInfo)
                Next
            End If
            xList = Nothing
        End If
    End Sub

End Class
