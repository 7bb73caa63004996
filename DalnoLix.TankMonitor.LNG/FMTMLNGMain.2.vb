' Main form of the LNG tank-monitoring module. Its handlers open tank, gauge and LNG-specific view
' or parameter windows, and its overrides hook into the base form's ribbon merging and control
' enabling. The tank and gauge commands both need a logged-in user and a passed
' system-configuration password check before they open a modal dialog owned by the global main
' form. The view commands go through MyHub.mModuleMain.mTankViewLNG, which opens an MDI child for
' the tank currently selected in mTankView.
Imports DalnoLix.Base
Imports DalnoLix.ShareModule
Imports Lorvinix.ShareModule

Partial Public Class FMTMLNGMain

    Public Sub New()

        Me.InitializeComponent()

    End Sub


    Protected Sub xCmdTank_Executed(sender As Object, e As EventArgs)
        ' Login is checked before the password prompt, so a logged-out user gets only the login
        ' message and is never asked for the password.
        If MyHub.mBase.mUserManager.isLogin = False Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        ' A false result ends the command with no message of its own.
        If (MyHub.mBase.systemConfigCheckPassword() = False) Then

            Return
        End If
        Dim lForm As FmTankLNG = New FmTankLNG()
        lForm.ShowDialog(globalMainForm.getForm())
        lForm.Dispose()

    End Sub

    Protected Overrides Sub xCmdGauge_Executed(sender As Object, e As EventArgs)
        If MyHub.mBase.mUserManager.isLogin = False Then

            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        If (MyHub.mBase.systemConfigCheckPassword() = False) Then

            Return
        End If
        Using lForm As FMMeterConfig3 = New FMMeterConfig3()
            lForm.ShowDialog(globalMainForm.getForm())
            lForm.Close()
        End Using

    End Sub

    Private Sub FMTMLNGMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    Protected Overrides Sub test_Click(sender As Object, e As EventArgs)
        MyHub.mModuleMain.mTankViewLNG.showMDIChild(GetType(FMDensity8TemperatureView), MyHub.mModuleMain.mTankView.mCurrentTank.mGID, Nothing)
    End Sub
    Public Overrides Sub mergeMDI(pMDI As IMDIForm)
        MyBase.mergeMDI(pMDI)
        ' The two LNG ribbon containers are merged only when a parent MDI is given and the base
        ' reports mHaveLTD. The base form's containers are merged first either way.
        If pMDI IsNot Nothing AndAlso MyHub.mBase.mHaveLTD Then
            pMDI.addRibbonMergeContainer(Me.xLNGViewRibbonBarContainer)
            pMDI.addRibbonMergeContainer(Me.xLNGAccessRibbonBarContainer)
        End If

    End Sub

    Protected Overrides Sub checkControl(sender As Object, e As EventArgs)
        ' After the base form sets its own controls, each of the three LTD buttons goes through
        ' the user manager's rights check together with the current mSystemConfigOK flag.
        MyBase.checkControl(sender, e)
        Dim myConfigOK As Boolean = MyHub.mBase.mGlobalProperty.mSystemConfigOK
        With MyHub.mBase.mUserManager
            .disableIfNoRight(Me.xLTDProfileView, myConfigOK)
            .disableIfNoRight(Me.xLTDGaugeView, myConfigOK)
            .disableIfNoRight(Me.xLTDDeviceCommands, myConfigOK)
        End With

    End Sub

    Private Sub xLTDProfileView_Click(sender As Object, e As EventArgs) Handles xLTDProfileView.Click
        MyHub.mModuleMain.mTankViewLNG.showMDIChild(GetType(FMLTDPProfileView), MyHub.mModuleMain.mTankView.mCurrentTank.mGID, Nothing)

    End Sub

    Private Sub xLTDGaugeView_Click(sender As Object, e As EventArgs) Handles xLTDGaugeView.Click
        MyHub.mModuleMain.mTankViewLNG.showMDIChild(GetType(FMLTDGaugeView), MyHub.mModuleMain.mTankView.mCurrentTank.mGID, Nothing)

    End Sub

    Private Sub xLTDDeviceCommands_Click_1(sender As Object, e As EventArgs) Handles xLTDDeviceCommands.Click
        Using lFRP As FMLTDDeviceParameter = New FMLTDDeviceParameter
            lFRP.ShowDialog()

        End Using
    End Sub
End Class
