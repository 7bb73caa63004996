' Opens and reuses the LNG tank monitor windows: one multi-tank view and one single-tank view,
' whose form type is chosen by mBase.mHaveLTD. Each show path builds its form on first use, or
' after the form has been disposed, and passes it to mBase.mViewAssistant.showView. Otherwise it
' retargets the open form with setObject and brings it forward with activeView. The parameterless
' showSingleView checks the halt flag, the system configuration and that the current tank is still
' active before it delegates. Dispose closes the held forms and then clears every field before the
' base dispose runs.
Imports DalnoLix.TankMonitor
Imports DalnoLix.Base
Imports Lorvinix.Utility
Imports Lorvinix.DB


Public Class LNGTankViewManager
    Inherits TankViewManager

    Private mMultiTankView As FMLNGMultiTankView
    Private mSingleTankViewLTD As FMLNGOneTank
    Private mSingleTankViewNoLTD As FMLNGOneTankNoLTD

    Sub New()
    End Sub


    Public Overrides Sub showMultiView()
        If _Halt Then
            Exit Sub
        End If

        ' From a non-UI thread the call is posted to the main form's thread with BeginInvoke and
        ' returns at once; the posted call then repeats the halt and configuration checks on the
        ' UI thread.
        If globalMainForm.getForm.InvokeRequired Then
            globalMainForm.getForm.BeginInvoke(New EventHandler(AddressOf showMultiView))
        Else
            If mBase.mGlobalProperty.mSystemConfigOK = False Then
                MsgBox("系统还未配置完毕，无法查看实时图表。", vbOKOnly, mBase.appTitle)
            Else
                ' A form the user has closed is disposed, so it is replaced rather than
                ' reactivated.
                If mMultiTankView Is Nothing OrElse mMultiTankView.IsDisposed Then
                    mMultiTankView = New FMLNGMultiTankView
                    mBase.mViewAssistant.showView(mMultiTankView)
                Else
                    mBase.mViewAssistant.activeView(mMultiTankView)
                End If
            End If
        End If
    End Sub


    Public Overrides Sub showSingleView()
        If _Halt Then
            Exit Sub
        End If

        ' No InvokeRequired check is made here, unlike showMultiView.
        If mBase.mGlobalProperty.mSystemConfigOK = False Then
            MsgBox("系统还未配置完毕，无法查看实时图表。", vbOKOnly, mBase.appTitle)
        Else
            If mCurrentTank Is Nothing = False Then
                With mCurrentTank
                    ' The view opens only while the tank farm reports this mGID as active;
                    ' otherwise nothing happens and no message is shown.
                    If mModuleMain.mTankFarm.haveActiveTank(.mGID) Then
                        If mBase.mHaveLTD Then
                            showSingleViewLTDInternal(mCurrentTank)

                        Else
                            showSingleViewNoLTDInternal(mCurrentTank)

                        End If
                    End If
                End With
            End If
        End If
    End Sub


    ''' <summary>
    ''' This overload skips the halt, configuration and active-tank checks and goes straight to the
    ''' form picked by the LTD flag.
    ''' </summary>
    Public Overrides Sub showSingleView(ByVal pTank As TankBase)
        If mBase.mHaveLTD Then
            showSingleViewLTDInternal(pTank)

        Else
            showSingleViewNoLTDInternal(pTank)

        End If
    End Sub

    Private Sub showSingleViewLTDInternal(ByVal pTank As TankBase)
        If mSingleTankViewLTD Is Nothing Then
            mSingleTankViewLTD = New FMLNGOneTank
            mSingleTankViewLTD.setObject(pTank.mGID, Nothing)
            mBase.mViewAssistant.showView(mSingleTankViewLTD)
        Else
            ' A closed form is dropped and the request is made again for the same tank so a
            ' new one is created.
            If mSingleTankViewLTD.IsDisposed Then
                mSingleTankViewLTD = Nothing
                showSingleViewLTDInternal(pTank)
            Else
                ' The open form is pointed at the requested tank before activation, so this
                ' manager holds at most one LTD single-tank window.
                mSingleTankViewLTD.setObject(pTank.mGID, Nothing)
                mBase.mViewAssistant.activeView(mSingleTankViewLTD)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lifecycle as the LTD variant, for the form used when mBase.mHaveLTD is False.
    ''' </summary>
    Private Sub showSingleViewNoLTDInternal(ByVal pTank As TankBase)
        If mSingleTankViewNoLTD Is Nothing Then
            mSingleTankViewNoLTD = New FMLNGOneTankNoLTD
            mSingleTankViewNoLTD.setObject(pTank.mGID, Nothing)
            mBase.mViewAssistant.showView(mSingleTankViewNoLTD)
        Else
            If mSingleTankViewNoLTD.IsDisposed Then
                mSingleTankViewNoLTD = Nothing
                showSingleViewNoLTDInternal(pTank)
            Else
                mSingleTankViewNoLTD.setObject(pTank.mGID, Nothing)
                mBase.mViewAssistant.activeView(mSingleTankViewNoLTD)
            End If
        End If
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Under Mono a form is not closed while a dialog holds the main window (a restart from the
            ' closing tank settings): the views are disposed as well, so no old panel paints the old gauges.
            If mMultiTankView IsNot Nothing Then
                mMultiTankView.Close()
                mMultiTankView.Dispose()
            End If

            If mSingleTankView IsNot Nothing Then
                mSingleTankView.Close()
            End If

            If mSingleTankViewLTD IsNot Nothing Then
                mSingleTankViewLTD.Close()
                mSingleTankViewLTD.Dispose()
            End If

            If mSingleTankViewNoLTD IsNot Nothing Then
                mSingleTankViewNoLTD.Close()
                mSingleTankViewNoLTD.Dispose()
            End If

        End If
        ' These fields are cleared even when disposing is False, so later show calls build new
        ' forms instead of reusing disposed ones.
        mMultiTankView = Nothing
        mSingleTankView = Nothing
        mSingleTankViewLTD = Nothing
        mSingleTankViewNoLTD = Nothing

        MyBase.Dispose(disposing)   'note the base call is at the end, this is to ensure everything else has been disposed first
    End Sub


End Class
