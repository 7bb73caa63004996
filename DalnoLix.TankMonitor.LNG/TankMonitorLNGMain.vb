''' <summary>
''' Entry object of the LNG tank monitor module, which builds the LNG protocol manager, tank farm
''' and view manager on top of TankMonitorMain. initForm creates FMTMLNGMain, publishes it and the
''' host MDI through MyHub, runs init, merges the ribbon and starts MEF. restart rebuilds the same
''' three objects on the UI thread when running as the monitoring host. mTankViewLNG exposes the
''' view manager typed as LNGTankViewManager.
''' </summary>
Public Class TankMonitorLNGMain
    Inherits TankMonitor.TankMonitorMain
    Public ReadOnly Property mTankViewLNG As LNGTankViewManager
        Get
            ' Converts the base-typed mTankView; init and restart both assign an
            ' LNGTankViewManager to it.
            Return mTankView
        End Get
    End Property
    Public Sub New()
        MyBase.New
    End Sub

    Protected Overrides Sub bindGlobalModule(pMDI As Contracts.Main.IMDIForm, pForm As FMTMMain)
        ' The MyHub fields are set before the base binding runs, so anything reading MyHub during
        ' that call already sees them.
        globalMainForm = pMDI
        mModuleMain = Me
        mModuleMainForm = pForm
        MyBase.bindGlobalModule(pMDI, pForm)
    End Sub

    ''' <summary>
    ''' Order: create the form, bind the hub, run this module's init, merge the ribbon, then init the
    ''' form and MEF. The first failing step throws, and the catch turns it into an
    ''' exception-fail result under this key.
    ''' </summary>
    Public Overrides Function initForm(pMDI As Contracts.Main.IMDIForm) As Lorvinix.ShareModule.SuccessFailResult
        Try
            Dim pTankMonitorForm As New FMTMLNGMain
            Me.bindGlobalModule(pMDI, pTankMonitorForm)

            ' throwIfFalseOrNothing turns a False or missing result into an exception, so the
            ' remaining steps are skipped and the catch returns a fail result.
            init().throwIfFalseOrNothing()
            pTankMonitorForm.mergeMDI(pMDI)
            pTankMonitorForm.init().throwIfFalseOrNothing()
            questionWhenFalse(initMEFManager()).throwIfFalse()

            ' Raised only after every step above has succeeded.
            mBase.mGlobalEvent.raiseRunModeChanged()
            Return _InitResult.setTrue
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail("{F92819C2-E149-4A15-87DD-7586E0CF3B0A}",
                                "TankMonitorMain.initForm",
                                ex)
        End Try
    End Function
    Public Overrides Function getExtendKey() As ExtendModuleEnum
        Return ExtendModuleEnum.tankMonitorLNG
    End Function
    Public Overrides Function getExtendName() As String
        Return My.Resources.ProjectName
    End Function

    Public Overrides Function init() As Lorvinix.ShareModule.SuccessFailResult
        Try
            initCommonBegin().throwIfFalse()
            mBase.mUserManager.mRightManager.addModulRightDefine(My.Resources.rRightDefine, My.Resources.ProjectName)
            ' The protocol manager is built and initialised before the redundancy, tank farm and
            ' view manager steps.
            mProtocolManager = New LNGTankProtocolManager()
            mProtocolManager.init().throwIfFalse()
            questionWhenFalse(MyBase.initAndRunRedundancy).throwIfFalse()
            mTankFarm = New TankFarmLNG
            mTankFarm.init.throwIfFalse()
            mTankView = New LNGTankViewManager
            mTankView.init().throwIfFalse()
            Return initCommonEnd()
        Catch ex As Exception
            ' Logs the exception and returns a fail result tagged with the key and the name init.
            Return mBase.createExceptionResultAndLog(
                "{DA137D27-0E45-4C61-AEE0-0842417246CA}",
                ex,
                "init")

        End Try
    End Function

    Public Overrides Sub restart()
        ' Outside the monitoring host, restart does nothing.
        If mBase.isMonitHost Then
            If globalMainForm.getForm.InvokeRequired Then
                Dim ts As New System.Threading.ThreadStart(AddressOf restart)
                ' BeginInvoke queues restart on the UI thread and returns at once; the queued call
                ' takes the Else branch.
                globalMainForm.getForm.BeginInvoke(ts)
            Else
                Try
                    restartCommonBegin().throwIfFalse
                    mProtocolManager = New LNGTankProtocolManager()
                    mProtocolManager.init().throwIfFalse()
                    mTankFarm = New TankFarmLNG
                    mTankFarm.init.throwIfFalse()
                    mTankView = New LNGTankViewManager
                    mTankView.init().throwIfFalse()
                    ' When the system config is not OK, the method leaves before restartCommonEnd,
                    ' but the Finally block still calls restartCommonFinally.
                    If Not mBase.mGlobalProperty.mSystemConfigOK Then
                        Exit Sub
                    End If
                    restartCommonEnd
                Catch ex As Exception
                    mBase.mDebugLog.writerError(Me, ex)
                    If (MsgBox(
                        $"{getExtendName}{My.Resources.rsEmptyOrSpace}{My.Resources.rsRestart}{My.Resources.rsEmptyOrSpace}{My.Resources.rsFail}:{ex.Message},{My.Resources.rsConfirmTryAgain}",
                        MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp,
                        System.Windows.Forms.Application.ProductName) = vbYes) Then

                        ' A Yes answer retries by calling restart again; this attempt's Finally
                        ' runs only after the nested call returns.
                        restart()
                    End If

                Finally
                    restartCommonFinally()
                End Try
            End If
        End If
    End Sub

End Class
