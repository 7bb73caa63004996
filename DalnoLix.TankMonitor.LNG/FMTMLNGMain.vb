''' <summary>
''' Main form of the LNG tank monitor module, created by TankMonitorLNGMain.initForm, which adds LNG
''' ribbon groups and dialogs on top of its base form. The inherited tank and gauge command handlers
''' open their configuration dialogs only after a login check and then the system-config password
''' check both pass. The two LNG ribbon containers join the host MDI ribbon only when mBase.mHaveLTD
''' and mSystemConfigOK are both set, and checkControl gates the three LTD buttons on the same
''' config flag. The profile and gauge views open as MDI children keyed by the current tank's mGID.
''' </summary>
Public Class FMTMLNGMain

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Must come after InitializeComponent, because the ribbon controls it sets are created
        ' there.
        setAutoSize(True)
    End Sub

    ''' <summary>
    ''' Applies one AutoSize flag to the four ribbon bar controls; Overloads hides any base member
    ''' of the same name rather than overriding it.
    ''' </summary>
    Protected Overloads Sub setAutoSize(pAutoSize As Boolean)
        Me.xRibbonBarLTDView.AutoSize = pAutoSize
        Me.xLNGViewRibbonBarContainer.AutoSize = pAutoSize
        Me.xLNGAccessRibbonBarContainer.AutoSize = pAutoSize
        Me.RibbonBar8.AutoSize = pAutoSize
    End Sub

    Protected Overrides Sub xTank_Executed(sender As Object, e As EventArgs)
        ' Login is checked first, so a user who is not logged in gets this message and never sees
        ' the password prompt.
        If mBase.mUserManager.isLogin = False Then
            MsgBox(My.Resources.Resources.rNeedLoginToAccess,
                   MsgBoxStyle.OkOnly,
                   My.Application.Info.Title)
            Exit Sub
        End If
        ' A False result returns silently, with no dialog and no message.
        Dim CheckPassword As Boolean = mBase.systemConfigCheckPassword()
        If CheckPassword Then
            Dim mForm As New FmTankLNG
            mForm.ShowDialog(Me)
            ' Disposed by hand because a form closed after ShowDialog is hidden, not disposed.
            mForm.Dispose()
        End If
    End Sub

    Protected Overrides Sub xCmdGauge_Executed(sender As Object, e As EventArgs)
        If mBase.mUserManager.isLogin = False Then
            MsgBox(My.Resources.Resources.rNeedLoginToAccess,
                   MsgBoxStyle.OkOnly,
                   My.Application.Info.Title)
            Exit Sub
        End If
        Dim CheckPassword As Boolean = mBase.systemConfigCheckPassword()
        If CheckPassword Then
            Using pFormDevice As New FMMeterConfig2
                ' The owner is the host MDI form from MyHub rather than this form; the Using block
                ' disposes the dialog after Close.
                pFormDevice.ShowDialog(globalMainForm.getForm())
                pFormDevice.Close()
            End Using
        End If
    End Sub


    Private Sub FMTMLNGMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Protected Overrides Sub test_Click(sender As Object, e As EventArgs)
        ' Opens the same view as the profile button, for the tank currently selected in the shared
        ' tank view manager.
        mModuleMain.mTankViewLNG.showMDIChild(GetType(FMDensity8TemperatureView),
                                       mModuleMain.mTankView.mCurrentTank.mGID,
                                       Nothing)

    End Sub

    Public Overrides Sub mergeMDI(pMDI As Contracts.Main.IMDIForm)
        ' The base merge runs first, and a Nothing pMDI skips only the LNG containers added below.
        MyBase.mergeMDI(pMDI)
        If pMDI IsNot Nothing Then
            If mBase.mHaveLTD AndAlso mBase.mGlobalProperty.mSystemConfigOK Then
                pMDI.addRibbonMergeContainer(Me.xLNGViewRibbonBarContainer)
                pMDI.addRibbonMergeContainer(Me.xLNGAccessRibbonBarContainer)
            End If
        End If
    End Sub

    Protected Overrides Sub checkControl(sender As Object, e As EventArgs)
        ' The base enable logic runs first, and these three buttons are updated after it.
        MyBase.checkControl(sender, e)
        Dim mSysConfigOK = mBase.mGlobalProperty.mSystemConfigOK
        With mBase.mUserManager
            ' Each button is passed to the user manager's rights check together with the
            ' system-config flag.
            .disableIfNoRight(Me.xLTDProfileView, mSysConfigOK)
            .disableIfNoRight(Me.xLTDGaugeView, mSysConfigOK)
            .disableIfNoRight(Me.xLTDDeviceCommands, mSysConfigOK)
        End With
    End Sub

    Private Sub xLTDProfileView_Click(sender As Object, e As EventArgs) Handles xLTDProfileView.Click
        mModuleMain.mTankViewLNG.showMDIChild(GetType(FMDensity8TemperatureView),
                                       mModuleMain.mTankView.mCurrentTank.mGID,
                                       Nothing)

    End Sub
    Private Sub xLTDGaugeView_Click(sender As Object, e As EventArgs) Handles xLTDGaugeView.Click
        mModuleMain.mTankViewLNG.showMDIChild(GetType(FMLTDGaugeView),
                                       mModuleMain.mTankView.mCurrentTank.mGID,
                                       Nothing)

    End Sub

    Private Sub xLTDDeviceCommands_Click_1(sender As Object, e As EventArgs) Handles xLTDDeviceCommands.Click
        ' Shown modally with no owner; Using disposes it when the dialog returns.
        Using pfm As New FMLTDDeviceParameter
            pfm.ShowDialog()
        End Using
    End Sub
End Class
