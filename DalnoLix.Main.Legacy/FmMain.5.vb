' Builds add-in controls on the main form's status bar and passes their clicks and toggles to the
' add-in manager. It also updates control text and rebinds commands by walking the ribbon tree,
' and opens the configuration dialogs behind several ribbon commands. An add-in control's name
' joins the add-in key and the control name with an underscore, and the key is also stored in
' GlobalName, so getBoxName and unBoxName convert between the two forms. Ribbon work goes through
' callRibbonAction. It descends tabs, bars, containers, the application button and button
' sub-items, and applies a caller-supplied action to each item whose Tag holds a non-empty string,
' stopping at the first success when asked to.
Imports DalnoLix.ShareModuleV104
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.ShareModuleV103
Imports DevComponents.DotNetBar
Imports DalnoLix.HostSideFacade
Imports DalnoLix.HostSide

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IMDIForm

    ''' <summary>
    ''' Adds at most one status-bar item per definition. A null definition or an unrecognised
    ''' control type adds nothing. The type string is upper-cased, so "LabelItem" and "LABELITEM"
    ''' reach the same branch. Every branch names the item with the boxed name and stores the add-in
    ''' key in GlobalName, which the click handlers need to recover the plain control name.
    ''' </summary>
    Private Sub createStatusControl(ByVal pAddIn As DalnoLix.HostSide.IAddInMainHostView _
                                     , ByVal pDefine As UICreateDefine, ByVal pControlDefine As ControlDefine)
        If (pControlDefine Is Nothing) Then Exit Sub
        With pControlDefine
            Dim lItem As BaseItem = Nothing
            Select Case pControlDefine.mControlType.ToUpper
                Case "LABELITEM"
                    Dim lLabelItem As New LabelItem(Me.getBoxName(pDefine.mKeyName, .mName), pControlDefine.mText)
                    lLabelItem.CommandParameter = pControlDefine.mCommandParameter
                    lLabelItem.ForeColor = .mForeColor
                    lLabelItem.BackColor = .mBackColor
                    lLabelItem.Tag = .mTag
                    lLabelItem.GlobalName = pDefine.mKeyName
                    lItem = lLabelItem
                Case "SWITCHBUTTONITEM"
                    Dim lSwitchButtonItem As New SwitchButtonItem(Me.getBoxName(pDefine.mKeyName, .mName), pControlDefine.mText)
                    lSwitchButtonItem.CommandParameter = pControlDefine.mCommandParameter
                    ' The initial switch state comes from the command parameter, so it must hold a
                    ' value Convert.ToBoolean accepts, such as "True" or "False". The toggle
                    ' handler later writes the new state back into it.
                    lSwitchButtonItem.Value = Convert.ToBoolean(pControlDefine.mCommandParameter)
                    lSwitchButtonItem.TextColor = pControlDefine.mForeColor
                    lSwitchButtonItem.SwitchBackColor = pControlDefine.mBackColor
                    lSwitchButtonItem.GlobalName = pDefine.mKeyName
                    lSwitchButtonItem.Tag = pControlDefine.mTag
                    AddHandler lSwitchButtonItem.ValueChanged, AddressOf addInSwitchButtonValueChanged
                    lItem = lSwitchButtonItem
                Case "BUTTONITEM"
                    Dim lButtonItem As New ButtonItem(Me.getBoxName(pDefine.mKeyName, .mName), pControlDefine.mText)
                    lButtonItem.GlobalName = pDefine.mKeyName
                    lButtonItem.Tag = pControlDefine.mTag
                    lButtonItem.CommandParameter = pControlDefine.mCommandParameter
                    lButtonItem.ForeColor = pControlDefine.mForeColor
                    AddHandler lButtonItem.Click, AddressOf addInButtonValueChanged
                    ' A symbol takes precedence over an image file when both are given, so only
                    ' one of them is applied. Either one switches the button to image-and-text
                    ' style.
                    If (String.IsNullOrEmpty(pControlDefine.mSymbol) = False) Then
                        lButtonItem.Symbol = pControlDefine.mSymbol
                        If (pControlDefine.mSymbolSize > 0) Then lButtonItem.SymbolSize = pControlDefine.mSymbolSize
                        lButtonItem.ButtonStyle = eButtonStyle.ImageAndText
                    ElseIf (String.IsNullOrEmpty(pControlDefine.mImageFile) = False) Then
                        lButtonItem.Image = Bitmap.FromFile(pControlDefine.mImageFile)
                        If (pControlDefine.mImageFixedSize.IsEmpty = False) Then lButtonItem.ImageFixedSize = pControlDefine.mImageFixedSize
                        lButtonItem.ButtonStyle = eButtonStyle.ImageAndText
                    End If
                    ' Only a non-Left position is copied. For Left, the item's own setting is
                    ' kept.
                    If (pControlDefine.mImagePosition <> eImagePosition.Left) Then
                        lButtonItem.ImagePosition = pControlDefine.mImagePosition
                    End If
                    lItem = lButtonItem
            End Select
            If (lItem IsNot Nothing) Then Me.xBarStatus.Items.Add(lItem)
        End With
    End Sub

    ''' <summary>
    ''' Sets the text of an add-in control, looking first in the status bar by boxed name: key
    ''' "Tank" and control "Level" give "Tank_Level". If the status bar has no such item, the same
    ''' boxed name and value go to the ribbon walk, which stops after the first tagged item whose
    ''' Name matches. Nothing changes when neither place holds the name.
    ''' </summary>
    Public Sub updateControl(ByVal pKeyName As String, ByVal pControlName As String, ByVal pValue As String)
        Dim lFullName As String = getBoxName(pKeyName, pControlName)
        If (xBarStatus.Items.Contains(lFullName)) Then
            Dim lBaseItem As BaseItem = xBarStatus.Items(lFullName)
            lBaseItem.Text = pValue
        Else
            Dim lThisState As New TwoParameter(Of String, String)(getBoxName(pKeyName, pControlName), pValue)
            callRibbonAction(New Func(Of BaseItem, Object, SuccessFailResult)(AddressOf updateRibbonControl), lThisState, True)
        End If
    End Sub

    ''' <summary>
    ''' Ribbon-walk action for updateControl. pState must be a TwoParameter holding the boxed name
    ''' and the new text. The name comparison ignores case, and only a match reports success, which
    ''' is what lets the walk stop early.
    ''' </summary>
    Public Function updateRibbonControl(ByVal pBaseItem As BaseItem, ByVal pState As Object) As SuccessFailResult
        If (pBaseItem Is Nothing OrElse pState Is Nothing) Then Return SuccessFailResult.mDoNothingResult
        Dim lState As TwoParameter(Of String, String) = CType(pState, TwoParameter(Of String, String))
        If (String.Compare(pBaseItem.Name, lState.mValue1, True) = 0) Then
            pBaseItem.Text = lState.mValue2
            Return SuccessFailResult.mSuccessResult
        End If
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Click handler for add-in buttons. GlobalName holds the add-in key, so unBoxName strips
    ''' "key_" from the item name ("Tank_Refresh" becomes "Refresh"). The command parameter is
    ''' passed on as a string.
    ''' </summary>
    Private Sub addInButtonValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lButtonItem As ButtonItem = CType(sender, ButtonItem)
        If (lButtonItem IsNot Nothing) Then
            mAddInManager.handleCommand(lButtonItem.GlobalName, Me.unBoxName(lButtonItem.GlobalName, lButtonItem.Name), CStr(lButtonItem.CommandParameter))
        End If
    End Sub

    Private Sub addInSwitchButtonValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lSwitchButtonItem As SwitchButtonItem = CType(sender, SwitchButtonItem)
        If (lSwitchButtonItem IsNot Nothing) Then
            ' The new switch state is stored as "True" or "False" before dispatch, so the add-in
            ' receives the current value rather than the one set at creation.
            lSwitchButtonItem.CommandParameter = lSwitchButtonItem.Value.ToString
            mAddInManager.handleCommand(lSwitchButtonItem.GlobalName, Me.unBoxName(lSwitchButtonItem.GlobalName, lSwitchButtonItem.Name), CStr(lSwitchButtonItem.CommandParameter))
        End If
    End Sub

    ''' <summary>
    ''' Joins the add-in key and the control name with an underscore. unBoxName reverses this by
    ''' skipping the key's length plus one character.
    ''' </summary>
    Private Function getBoxName(ByVal pAddInKey As String, ByVal pControlName As String) As String
        Return pAddInKey & "_" & pControlName
    End Function

    Private Function unBoxName(ByVal pAddInKey As String, ByVal pControlBoxName As String) As String
        ' Key "Tank" with name "Tank_Level" gives "Level". A name that does not start with the key
        ' comes back unchanged.
        If (pControlBoxName.StartsWith(pAddInKey)) Then Return pControlBoxName.Substring(pAddInKey.Length + 1)
        Return pControlBoxName
    End Function

    ''' <summary>
    ''' Each dialog command in this group first shows a login-required message and returns when no
    ''' user is logged in.
    ''' </summary>
    Private Sub xCmdDempartment_Executed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmdDempartment.Executed
        If (mBase.mUserManager.isLogin = False) Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        ' The dialogs open modally over this form and are disposed after they close, here
        ' explicitly and in xCmdUser through Using.
        Dim lFrmDepart As New FrmDepart
        lFrmDepart.ShowDialog(Me)
        lFrmDepart.Dispose()
    End Sub

    Private Sub xCmdUser_Executed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmdUser.Executed
        If (mBase.mUserManager.isLogin = False) Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If
        Using lFrmDepart As New FrmOperators
            lFrmDepart.ShowDialog(Me)
        End Using
    End Sub

    Protected Overridable Sub xCmdTank_Executed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmdTank.Executed
        If (mBase.mUserManager.isLogin = False) Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        ' Tank, tank-group and product configuration also require systemConfigCheckPassword to
        ' succeed. A false result returns without opening anything.
        If (mBase.systemConfigCheckPassword = False) Then Return
        Dim lfmTank As New FmTankConfig
        lfmTank.ShowDialog(Me)
        lfmTank.Dispose()
        Return
    End Sub

    Private Sub xCmdTankGroup_Executed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmdTankGroup.Executed
        If (mBase.mUserManager.isLogin = False) Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        If (mBase.systemConfigCheckPassword = False) Then Return
        Dim lfmgroup As New FrmTankGroup
        lfmgroup.mForSelect = False
        lfmgroup.ShowDialog(Me)
        lfmgroup.Dispose()

    End Sub

    Private Sub xCmdProduct_Executed(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCmdProduct.Executed
        If (mBase.mUserManager.isLogin = False) Then
            MsgBox("您需要登陆，才能执行此操作。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return
        End If

        If (mBase.systemConfigCheckPassword = False) Then Return
        Dim lFrmGoodsBase As New FrmGoodsBase
        lFrmGoodsBase.ShowDialog(Me)
        lFrmGoodsBase.Dispose()
        Return
    End Sub

    ''' <summary>
    ''' Finds a designer component on this form by its site name, ignoring case, and returns it as a
    ''' Command. The first component whose name matches decides the result. When none matches, the
    ''' do-nothing result is returned.
    ''' </summary>
    Public Function getCommand(ByVal pCommandName As String) As SuccessFailResult(Of Command)
        For Each lSubComponent As System.ComponentModel.IComponent In Me.components.Components
            If (String.Compare(lSubComponent.Site.Name, pCommandName, True) = 0) Then
                Dim lCommand As Command = CType(lSubComponent, Command)
                If (lCommand IsNot Nothing) Then Return SuccessFailResult(Of Command).createSuccessResult(lCommand)
            End If
        Next
        Return SuccessFailResult(Of Command).mDoNothingResult
    End Function

    Public Function bindingCommand(ByVal pCommand As Command) As SuccessFailResult
        ' Ribbon items must be changed on the UI thread, so a call from another thread re-enters
        ' this method through Invoke and returns its result.
        If (Me.InvokeRequired) Then
            Dim lDelegate As Func(Of Command, SuccessFailResult) = AddressOf Me.bindingCommand
            Return CType(Me.Invoke(lDelegate, New Object() {pCommand}), SuccessFailResult)
        Else
            ' The walk stops after the first replacement, so only the first tagged item bound to a
            ' command of the same name receives the new Command.
            Return callRibbonAction(New Func(Of BaseItem, Object, SuccessFailResult)(AddressOf replecateCommand), pCommand, True)
        End If
    End Function

    ''' <summary>
    ''' pState must be a Command. Items with no command are skipped. A match is decided by the
    ''' existing command's Name, and the item's Command is then replaced by the new instance.
    ''' </summary>
    Public Function replecateCommand(ByVal pBaseItem As BaseItem, ByVal pState As Object) As SuccessFailResult
        If (pBaseItem Is Nothing OrElse pState Is Nothing OrElse pBaseItem.Command Is Nothing) Then Return SuccessFailResult.mDoNothingResult
        Dim lCommand As Command = CType(pState, Command)
        If (pBaseItem.Command.Name = lCommand.Name) Then
            pBaseItem.Command = lCommand
            Return SuccessFailResult.mSuccessResult
        End If
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Entry point of the ribbon walk: top-level tabs, the application button and plain buttons
    ''' each go to their own routine. With pExitWhenSuccess true, the first success ends the walk
    ''' and returns success. Otherwise every item is visited and the result is the do-nothing
    ''' result, which is also returned when no item succeeds.
    ''' </summary>
    Private Function callRibbonAction(ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult), ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        If (Me.xRibbonControl.Items.Count <= 0) Then Return SuccessFailResult.mDoNothingResult
        For Each lItem As BaseItem In Me.xRibbonControl.Items
            If (TypeOf lItem Is RibbonTabItem) Then
                Dim lResult As SuccessFailResult = callRibbonTabAction(CType(lItem, RibbonTabItem), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            ElseIf (TypeOf lItem Is ApplicationButton) Then
                Dim lResult As SuccessFailResult = callApplicationButtonAction(CType(lItem, ApplicationButton), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            ElseIf (TypeOf lItem Is ButtonItem) Then
                Dim lResult As SuccessFailResult = callBaseItemAction(CType(lItem, ButtonItem), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' 子函数之一,返回结果通过SuccessFailResult对象传递
    ''' </summary>
    Private Function callApplicationButtonAction(ByVal pAppButton As ApplicationButton, ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult) _
                                               , ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        If (pAppButton.SubItems.Count <= 0) Then Return SuccessFailResult.mDoNothingResult

        For Each lItemContainer As BaseItem In pAppButton.SubItems
            If (TypeOf lItemContainer Is ItemContainer) Then
                Dim lResult As SuccessFailResult = callItemContainerAction(CType(lItemContainer, ItemContainer), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            ElseIf (TypeOf lItemContainer Is ButtonItem) Then
                Dim lResult As SuccessFailResult = callBaseItemAction(CType(lItemContainer, ButtonItem), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    Private Function callRibbonTabAction(ByVal pRibbonTab As RibbonTabItem, ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult) _
                                           , ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        ' A tab's content lives in the Windows Forms controls of its panel, and only RibbonBar
        ' controls there are searched.
        If (pRibbonTab.Panel.Controls.Count <= 0) Then Return SuccessFailResult.mDoNothingResult
        For Each lRibbonBar As System.Windows.Forms.Control In pRibbonTab.Panel.Controls
            If (TypeOf lRibbonBar Is RibbonBar) Then
                Dim lResult As SuccessFailResult = callRibbonBarAction(CType(lRibbonBar, RibbonBar), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    Private Function callRibbonBarAction(ByVal pRibbonBar As RibbonBar, ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult) _
                                          , ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        If (pRibbonBar.Items.Count <= 0) Then Return SuccessFailResult.mDoNothingResult
        For Each lItem As BaseItem In pRibbonBar.Items
            If (TypeOf lItem Is ItemContainer) Then
                Dim lResult As SuccessFailResult = callItemContainerAction(CType(lItem, ItemContainer), pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            ElseIf (TypeOf lItem Is ButtonItem) Then
                Dim lResult As SuccessFailResult = callBaseItemAction(lItem, pAction, pState, pExitWhenSuccess)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
            End If
        Next
        Return SuccessFailResult.mDoNothingResult
    End Function

    ''' <summary>
    ''' Containers can nest, so this recurses into inner containers and hands buttons to
    ''' callBaseItemAction. Other item types are ignored.
    ''' </summary>
    Private Function callItemContainerAction(ByVal pItemContainer As ItemContainer, ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult) _
                                           , ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        If (pItemContainer Is Nothing) Then Return SuccessFailResult.mDoNothingResult
        If (pItemContainer.SubItems.Count > 0) Then
            For Each lItem As BaseItem In pItemContainer.SubItems
                If (TypeOf lItem Is ItemContainer) Then
                    Dim lResult As SuccessFailResult = callItemContainerAction(CType(lItem, ItemContainer), pAction, pState, pExitWhenSuccess)
                    If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
                ElseIf (TypeOf lItem Is ButtonItem) Then
                    Dim lResult As SuccessFailResult = callBaseItemAction(CType(lItem, ButtonItem), pAction, pState, pExitWhenSuccess)
                    If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then Return SuccessFailResult.mSuccessResult
                End If
            Next
        End If
        Return SuccessFailResult.mDoNothingResult
    End Function

    Private Function callBaseItemAction(ByVal pBaseItem As BaseItem, ByVal pAction As Func(Of BaseItem, Object, SuccessFailResult) _
                                           , ByVal pState As Object, ByVal pExitWhenSuccess As Boolean) As SuccessFailResult
        If (pBaseItem Is Nothing) Then Return SuccessFailResult.mDoNothingResult

        ' Sub-items are searched before the item itself, so in a button with a drop-down a
        ' matching child is acted on, and may end the walk, before its parent. Only ButtonItem
        ' children are followed.
        If (pBaseItem.SubItems.Count > 0) Then
            For Each lItem As BaseItem In pBaseItem.SubItems
                If (TypeOf lItem Is ButtonItem) Then
                    Dim lResult As SuccessFailResult = callBaseItemAction(lItem, pAction, pState, pExitWhenSuccess)
                    If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then
                        Return SuccessFailResult.mSuccessResult
                    End If
                End If
            Next
        End If

        ' Only items tagged with a non-empty string take part, and untagged items are never passed
        ' to the action.
        If (pBaseItem.Tag Is Nothing OrElse String.IsNullOrEmpty(CStr(pBaseItem.Tag))) Then
            Return SuccessFailResult.mDoNothingResult
        Else
            Dim lProcess As String = CStr(pBaseItem.Tag)
            ' An exception from the action is logged and turned into a fail result. Callers stop
            ' only on success, so a failure does not end the walk and the rest of the tree is
            ' still searched.
            Try
                Dim lResult As SuccessFailResult = pAction.Invoke(pBaseItem, pState)
                If (pExitWhenSuccess AndAlso lResult.mResult = EMSuccessFail.mSuccess) Then
                    Return SuccessFailResult.mSuccessResult
                End If
                Return SuccessFailResult.mDoNothingResult
            Catch ex As Exception
                mBase.mDebugLog.writerError(Me, ex)
                Return SuccessFailResult.createFailResult(ex.Message)
            End Try
        End If
    End Function

End Class
