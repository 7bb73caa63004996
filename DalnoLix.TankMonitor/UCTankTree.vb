' Hosts a grid that shows tanks either as a flat list or as a grouped tree and reports the user's
' picks to the control's owner. The layout is stored per class GUID in the registry store. The
' caller must call init to store the GUIDs and object types, then run, which reads the stored
' layout, binds the grid and sets mLoaded. Clicks raise eSelected for a single row, while checkbox
' changes raise eChecked with the GUIDs of every checked row of the checkable type. Every grid
' walk reads column 1 as the row GUID, column 2 as its object type and column 3 as a Boolean flag
' that decides whether the row takes part.
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DevComponents.DotNetBar.SuperGrid

Public Class UCTankTree
    Implements Entity.IUCRun2

    ''' <summary>
    ''' Set only by run; the show-type and cell-click handlers ignore events until it is True, so
    ''' changes made while loading do not rebind or persist anything.
    ''' </summary>
    Public Property mLoaded As Boolean
    Private _ClassGID As Guid
    ''' <summary>
    ''' Passed to both bind calls and replaced whenever a tank row is clicked, so toggling the
    ''' layout rebinds around the last clicked tank.
    ''' </summary>
    Private _currentTankGID As Guid

    Private _SelectAbleObjectType As DalnoLix.Entity.EMObjectType = DalnoLix.Entity.EMObjectType.tank
    ''' <summary>
    ''' Stays otNone until init supplies a type; raiseCheckedEvent reports only rows whose column 2
    ''' equals this value.
    ''' </summary>
    Private _CheckAbleObjectType As DalnoLix.Entity.EMObjectType = DalnoLix.Entity.EMObjectType.otNone

#Region "树形单击事件"
    ''' <summary>
    ''' Raised for a clicked row whose column 3 flag is True, or for the row found by
    ''' raiseClickEvent.
    ''' </summary>
    Public Event eSelected As TankTreeSelectedEventHandler

#End Region

#Region "树形打钩事件"
    ''' <summary>
    ''' Carries the de-duplicated GUIDs of checked rows of the checkable type, gathered from the
    ''' whole panel.
    ''' </summary>
    Public Event eChecked As TankTreeMultiObjectEventHandler
#End Region

    Public Sub bindEvent()
    End Sub
    Public Sub breakEvent()
    End Sub
    Public Sub disposeMe()

    End Sub

    Private Sub loadData()
        ' Reads the layout flag with a default of False. Because mLoaded is still False on the
        ' first run, the ValueChanged handler exits, so showTank is called explicitly here and
        ' nothing is written back.
        Me.xShowType.Value = MyHub.mBase.mDBReg.getValue(Me._ClassGID.ToString, "UCTankTreeShowType", False, DalnoLix.DBReg.GradeEnum.allGrade)
        Me.showTank()
    End Sub


    Private Sub showTank()
        ' True binds the flat list through the tank view; False binds the grouped tree through the
        ' tank group. Both receive the same current tank and selectable and checkable types.
        If (Me.xShowType.Value = True) Then
            '列表形式
            MyHub.mModuleMain.mTankView.bindSuperGrid(Me.xGridTreeTank, Me._currentTankGID, Me._SelectAbleObjectType, Me._CheckAbleObjectType)

        Else
            '树形形式
            MyHub.mModuleMain.mTankFarm.mTankGroup.bindSuperGrid(Me.xGridTreeTank, Me._currentTankGID, Me._SelectAbleObjectType, Me._CheckAbleObjectType)
        End If
    End Sub


#Region "对上层接口的实现"
    ''' <summary>
    ''' 缺省为False,设置为True,代表中断当前动作
    ''' </summary>
    Public Property mHalt As Boolean


    ''' <summary>
    ''' Only stores the arguments and always returns success; it does not bind the grid, so run must
    ''' follow.
    ''' </summary>
    Public Function init(ByVal pClassGID As Guid, pDefaultTankGID As Guid, ByVal pSelectAbleObjectType As Entity.EMObjectType, Optional ByVal pCheckAbleObjectType As DalnoLix.Entity.EMObjectType = DalnoLix.Entity.EMObjectType.otNone) As SuccessFailResult
        Me._ClassGID = pClassGID
        Me._currentTankGID = pDefaultTankGID
        Me._SelectAbleObjectType = pSelectAbleObjectType
        Me._CheckAbleObjectType = pCheckAbleObjectType
        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function run() As SuccessFailResult Implements Entity.IUCRun2.run
        Me.loadData()

        ' Set after loadData so the layout change made while loading is not treated as a user
        ' change.
        Me.mLoaded = True

        Return SuccessFailResult.mSuccessResult
    End Function

#End Region

    Private Sub UCTankTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode = True Then Exit Sub


    End Sub

    Private Sub xShowType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xShowType.ValueChanged
        If (Me.mLoaded = False) Then
            Exit Sub
        End If
        Me.showTank()
        ' Persisted only after a successful rebind, under the same key that loadData reads.
        MyHub.mBase.mDBReg.setValue(Me._ClassGID, "UCTankTreeShowType", Me.xShowType.Value, DalnoLix.DBReg.GradeEnum.allGrade)
    End Sub

    Private Sub xGridTreeTank_CellClick(sender As Object, e As GridCellClickEventArgs) Handles xGridTreeTank.CellClick
        If (e.GridPanel.ActiveRow Is Nothing) Then Exit Sub
        If (Me.mLoaded = False) Then Exit Sub
        Try
            Dim mGridRow As GridRow
            mGridRow = e.GridPanel.ActiveRow

            ' A row whose column 3 flag is True is reported as a selection. Any other row instead
            ' tries to tick its children of the opposite kind.
            Dim mIsChecked As Boolean = mGridRow.Cells(3).Value
            Dim mObjectType As DalnoLix.Entity.EMObjectType = mGridRow.Cells(2).Value
            If (mIsChecked = True) Then
                Dim mGID As Guid = mGridRow.Cells(1).Value
                If (mObjectType = DalnoLix.Entity.EMObjectType.tank) Then
                    '单击了罐
                    Me._currentTankGID = mGID
                End If
                Me.raiseEventSeleted(mGID, mObjectType)
            Else
                Dim mCheckChildeType As DalnoLix.Entity.EMObjectType
                ' A tank row ticks its group children and a group row ticks its tank children;
                ' clicks on any other type do nothing.
                Select Case mObjectType
                    Case DalnoLix.Entity.EMObjectType.tank
                        mCheckChildeType = DalnoLix.Entity.EMObjectType.otTankGroup
                    Case DalnoLix.Entity.EMObjectType.otTankGroup
                        mCheckChildeType = DalnoLix.Entity.EMObjectType.tank
                    Case Else
                        Exit Sub
                End Select
                If (mGridRow.Rows.Count > 0) Then
                    Dim mChecked As Boolean = False
                    For Each mRows As GridRow In mGridRow.Rows
                        mObjectType = mRows.Cells(2).Value
                        mIsChecked = mRows.Cells(3).Value
                        If (mObjectType = mCheckChildeType) Then
                            If (mIsChecked = True) Then
                                ' A child is ticked only when its flag is True and it shows a
                                ' checkbox. For example, a tank with two flagged group children,
                                ' only one of them showing a checkbox, gets one child ticked and
                                ' mChecked set.
                                If (mRows.ShowCheckBox = True) Then
                                    mRows.Checked = True
                                    mChecked = True
                                End If
                            End If
                        End If
                    Next
                    ' The event is raised only when at least one child was ticked, and it reports
                    ' the whole panel's checked rows, not just this row's children.
                    If (mChecked = True) Then
                        '触发选中事件
                        Me.raiseCheckedEvent(e.GridPanel)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors while reading cells are logged, and the click is dropped without raising an
            ' event.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub
    Private Sub raiseEventSeleted(pTankGID As Guid, pObjectType As DalnoLix.Entity.EMObjectType)
        Me.raiseEventSeleted(New TankTreeEventArgs(pTankGID, pObjectType))
    End Sub
    Private Sub raiseEventSeleted(pEvent As TankTreeEventArgs)
        ' eSelectedEvent is the event's hidden backing delegate; it is Nothing when no handler is
        ' attached.
        If (Me.eSelectedEvent Is Nothing) Then
            Exit Sub
        End If
        RaiseEvent eSelected(Me, pEvent)
    End Sub
    Private Sub raiseEventChecked(pTankGIDList As List(Of Guid), pObjectType As DalnoLix.Entity.EMObjectType)
        Me.raiseEventChecked(New TankTreeMultiObjectEventArgs(pTankGIDList, pObjectType))
    End Sub
    Private Sub raiseEventChecked(pEvent As TankTreeMultiObjectEventArgs)
        If (Me.eCheckedEvent Is Nothing) Then
            Exit Sub
        End If
        RaiseEvent eChecked(Me, pEvent)
    End Sub
    ''' <summary>
    ''' Finds the row whose GUID equals pGID, raises eSelected for it, scrolls it into view and
    ''' makes it active. Each row's children are searched before the row itself, and the search
    ''' stops at the first flagged match.
    ''' </summary>
    Public Sub raiseClickEvent(pGID As Guid)
        If (Me.xGridTreeTank.PrimaryGrid.Rows.Count > 0) Then
            For Each mRow As GridRow In Me.xGridTreeTank.PrimaryGrid.Rows
                If (mRow.Rows Is Nothing = False) Then
                    If (mRow.Rows.Count > 0) Then
                        ' resultEnd means a descendant already matched, so the outer loop must
                        ' stop instead of matching again.
                        Dim mProcessResult As ProcessResult = Me.raiseClickEventSecond(mRow, pGID)
                        If (mProcessResult.mResult = EMProcessResult.resultEnd) Then Exit Sub
                        mProcessResult = Nothing
                    End If
                End If

                Dim mIsChecked As Boolean = mRow.Cells(3).Value
                If (mIsChecked = True) Then
                    Dim mObjectType As DalnoLix.Entity.EMObjectType = mRow.Cells(2).Value
                    Dim mGID As Guid = mRow.Cells(1).Value
                    If (pGID.Equals(mGID) = True) Then
                        Me.raiseEventSeleted(mGID, mObjectType)
                        mRow.EnsureVisible(True)
                        mRow.SetActive(True)
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Depth-first helper for raiseClickEvent. It returns mEndResult up through every level once a
    ''' flagged row matches pGID, and mContinueResult otherwise.
    ''' </summary>
    Private Function raiseClickEventSecond(ByVal pParentRow As GridRow, ByVal pGID As Guid) As ProcessResult
        For Each mRow As GridRow In pParentRow.Rows
            If (mRow.Rows Is Nothing = False) Then
                If (mRow.Rows.Count > 0) Then
                    Dim mProcessResult As ProcessResult = Me.raiseClickEventSecond(mRow, pGID)
                    If (mProcessResult.mResult = EMProcessResult.resultEnd) Then Return mProcessResult.getSelf
                    mProcessResult = Nothing
                End If
            End If

            Dim mIsChecked As Boolean = mRow.Cells(3).Value
            If (mIsChecked = True) Then
                Dim mObjectType As DalnoLix.Entity.EMObjectType = mRow.Cells(2).Value
                Dim mGID As Guid = mRow.Cells(1).Value
                If (pGID.Equals(mGID) = True) Then
                    Me.raiseEventSeleted(mGID, mObjectType)
                    mRow.EnsureVisible(True)
                    mRow.SetActive(True)
                    Return ProcessResult.mEndResult
                End If
            End If
        Next
        Return ProcessResult.mContinueResult
    End Function
    Private Sub raiseCheckedEvent(pGridPanel As GridPanel)
        ' A panel with no rows raises nothing. A panel with rows always raises, even with an empty
        ' list, so handlers can see that everything was unticked.
        If (pGridPanel.Rows.Count > 0) Then
            Dim mResult As New List(Of Guid)
            For Each mRow As GridRow In pGridPanel.Rows
                If (mRow.Rows Is Nothing = False) Then
                    If (mRow.Rows.Count > 0) Then
                        Me.raiseCheckedEventSecond(mRow, mResult)
                    End If
                End If

                Dim mIsChecked As Boolean = mRow.Cells(3).Value
                If (mIsChecked = True) Then
                    Dim mObjectType As DalnoLix.Entity.EMObjectType = mRow.Cells(2).Value
                    Dim mGID As Guid = mRow.Cells(1).Value
                    If (mRow.ShowCheckBox = True) Then
                        If (mObjectType = Me._CheckAbleObjectType) Then
                            ' Contains keeps the list free of duplicates when the same GUID
                            ' appears in more than one place in the tree.
                            If (mRow.Checked AndAlso mResult.Contains(mGID) = False) Then
                                mResult.Add(mGID)
                            End If
                        End If
                    End If
                End If
            Next
            Me.raiseEventChecked(mResult, Me._CheckAbleObjectType)
        End If
    End Sub
    ''' <summary>
    ''' Adds matching descendants at every depth into the caller's shared list, checking children
    ''' before their parent, using the same filters as the top level.
    ''' </summary>
    Private Sub raiseCheckedEventSecond(ByVal pParentRow As GridRow, ByVal pCheckedResult As List(Of Guid))
        For Each mRow As GridRow In pParentRow.Rows
            If (mRow.Rows Is Nothing = False) Then
                If (mRow.Rows.Count > 0) Then
                    Me.raiseCheckedEventSecond(mRow, pCheckedResult)
                End If
            End If
            Dim mIsChecked As Boolean = mRow.Cells(3).Value
            If (mIsChecked = True) Then
                Dim mObjectType As DalnoLix.Entity.EMObjectType = mRow.Cells(2).Value
                Dim mGID As Guid = mRow.Cells(1).Value
                If (mRow.ShowCheckBox = True) Then
                    If (mObjectType = Me._CheckAbleObjectType) Then
                        If (mRow.Checked AndAlso pCheckedResult.Contains(mGID) = False) Then
                            pCheckedResult.Add(mGID)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub xGridTreeTank_AfterCheck(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridAfterCheckEventArgs) Handles xGridTreeTank.AfterCheck
        ' Not gated by mLoaded; it also fires when the click handler ticks child rows in code.
        Me.raiseCheckedEvent(e.GridPanel)
    End Sub

End Class
