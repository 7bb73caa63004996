' Builds the add-in part of the main window's ribbon and status bar from menu definitions, and
' sends clicks on those items back to the add-ins by name. Each created item is named by
' getBoxName: the upper-cased add-in key, an underscore, then the control name. The item also
' stores the key in KeyTips, so the click handlers can use unBoxName to get back the key and the
' plain name before calling onMEFCommandHandle. In the other direction, updateControl and
' raiseControlClick rebuild the boxed name and search the status bar, then the ribbon through
' callRibbonAction with a matching callback. The form also exposes built-in menu handlers and
' commands by name, and lets callers attach handlers or swap Command objects on ribbon items.
#Region "Option 设置"
Option Strict On
Option Explicit On
Option Infer On
#End Region

Imports System.ComponentModel
Imports System.Reflection

Imports DevComponents.DotNetBar
Imports Lorvinix.Contracts.Share
Imports Lorvinix.Multilingual
Imports Lorvinix.ShareModule
Imports Lorvinix.WinForm.DotNetBarHelper
Imports DalnoLix.Backup
Imports DalnoLix.Configuration
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.Main.V1
Imports DalnoLix.Entity

Partial Public Class FMMain
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IHostMainUI, Contracts.Main.IMDIForm, IHostMainV1


#Region "Implements"

#Region "创建菜单"

    ''' <summary>
    '''     多感应块，从菜单定义创建Ribbon Tabs
    ''' </summary>
    ''' <param name="pDefine">菜单定义</param>
    ''' <param name="pDefineRibbonTab">tab定义</param>
    ''' <returns></returns>
    Private Function createRibbonTabFromDefine(pDefine As UICreateDefine, pDefineRibbonTab As RibbonTabDefine) _
        As SuccessFailResult
        ' Starts as do-nothing; each bar's result is added as a sub-item and the combined result
        ' is returned at the end.
        Dim returnValue As SuccessFailResult = SuccessFailResult.createDoNothing()
        Try
            Dim addinTab As RibbonTabItem = Nothing
            ' A tab that already exists under the boxed name is reused, so several definitions for
            ' the same add-in and tab name put their bars into one tab.
            If (xRibbonControl.Items.Contains(getBoxName(pDefine.mKeyName, pDefineRibbonTab.mName))) Then
                addinTab = CType(xRibbonControl.Items(getBoxName(pDefine.mKeyName, pDefineRibbonTab.mName)), RibbonTabItem)
            Else
                ' A position of zero or less means no position was given, so the tab is created
                ' without one.
                If pDefineRibbonTab.mPosition > 0 Then
                    addinTab =
                        xRibbonControl.CreateRibbonTab(pDefineRibbonTab.mText,
                                                       getBoxName(pDefine.mKeyName, pDefineRibbonTab.mName),
                                                       pDefineRibbonTab.mPosition)
                Else
                    addinTab =
                        xRibbonControl.CreateRibbonTab(pDefineRibbonTab.mText,
                                                       getBoxName(pDefine.mKeyName, pDefineRibbonTab.mName))
                End If
            End If
            ' The group is matched by name ignoring case, and only the first match is used; if no
            ' group matches, the tab keeps its current group.
            If (Not String.IsNullOrEmpty(pDefineRibbonTab.mGroup)) Then
                For Each item As RibbonTabItemGroup In xRibbonControl.TabGroups
                    If (String.Compare(item.Name, pDefineRibbonTab.mGroup, True) = 0) Then
                        addinTab.Group = item
                        Exit For
                    End If
                Next
            End If

            ' A tab with no bar definitions is still created or reused, and the result stays
            ' do-nothing.
            If (pDefineRibbonTab.mRibbonBar.Count > 0) Then
                For Each defBar As RibbonBarDefine In pDefineRibbonTab.mRibbonBar
                    returnValue.addTrueOrNothingSubItem(createRibbonBarFromDefind(pDefine, addinTab, defBar))
                Next
            End If

            ' Any exception, including a null bar list, is caught below and reported with this
            ' method's name.
            Return returnValue.collectSubItemsResult()
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{BAEC59F6-C3F1-4D51-8FB4-4595A721B0CF}", "createRibbonTabFromDefine", ex)
        End Try
    End Function


    ''' <summary>
    ''' Creates one ribbon bar, fills it with the controls from its definition, then puts it into
    ''' the given tab's panel. Each control's result is folded into the bar's result the same way
    ''' the tab folds bar results.
    ''' </summary>
    Private Function createRibbonBarFromDefind(
                                               pDefine As UICreateDefine,
                                               RibbonTabItem As RibbonTabItem,
                                               pBarDefine As RibbonBarDefine) _
        As SuccessFailResult
        Dim returnValue As SuccessFailResult = SuccessFailResult.createDoNothing()
        Try
            ' A null bar definition is skipped without adding anything to the tab.
            If pBarDefine Is Nothing Then Return returnValue
            Dim addInBar As New RibbonBar
            addInBar.TitleVisible = pBarDefine.mTitleVisible
            addInBar.Text = pBarDefine.mText
            ' Items are added while the bar is still detached, and the bar is placed in the panel
            ' only after all of them exist.
            If (pBarDefine.mBaseItem IsNot Nothing AndAlso pBarDefine.mBaseItem.Count > 0) Then
                For Each defineItem As ControlDefine In pBarDefine.mBaseItem
                    returnValue.addTrueOrNothingSubItem(createControlFromDefind(pDefine, addInBar, defineItem))
                Next
            End If
            ' The bar is added to the tab panel and also recorded in _addInBars.
            RibbonTabItem.Panel.Controls.Add(addInBar)
            _addInBars.Add(addInBar)


            Return returnValue.collectSubItemsResult()
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{44BE8F40-424C-400E-9522-0C467C4F9E57}", "createRibbonBarFromDefind", ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns one control definition into a DotNetBar item and appends it to the given ribbon bar.
    ''' The item is named with the boxed name so later updates and clicks can find it by that name.
    ''' </summary>
    Private Function createControlFromDefind(
                                             pDefine As UICreateDefine,
                                             pBar As RibbonBar,
                                             pControlDefine As ControlDefine) _
        As SuccessFailResult
        Try
            ' A null definition is skipped and reported as do-nothing instead of failure.
            If (pControlDefine Is Nothing) Then Return SuccessFailResult.mDoNothing
            With pControlDefine
                Dim controlItem As BaseItem = Nothing
                ' The type name is upper-cased, so "ButtonItem" and "buttonitem" both match. An
                ' unknown type creates no item, but the method still returns success.
                Select Case pControlDefine.mControlType.ToUpper()
                    Case "LABELITEM"
                        Dim labelItem As New LabelItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        labelItem.CommandParameter = .mCommandParameter
                        labelItem.ForeColor = .mForeColor
                        labelItem.BackColor = .mBackColor
                        ' KeyTips holds the add-in key, which the click handlers read back to find
                        ' which add-in owns the item.
                        labelItem.KeyTips = pDefine.mKeyName
                        labelItem.Tag = .mTag '提供搜索条件
                        controlItem = labelItem
                    Case "SWITCHBUTTONITEM"
                        Dim SwitchButtonItem As New SwitchButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        SwitchButtonItem.CommandParameter = .mCommandParameter
                        ' The switch starts from its command parameter as a boolean: "True" gives
                        ' on, and null gives off. Text that is not a boolean throws, and the catch
                        ' below turns that into a failure result.
                        SwitchButtonItem.Value = Convert.ToBoolean(.mCommandParameter)

                        SwitchButtonItem.TextColor = .mForeColor
                        SwitchButtonItem.SwitchBackColor = .mBackColor
                        SwitchButtonItem.KeyTips = pDefine.mKeyName
                        SwitchButtonItem.Tag = .mTag '提供搜索条件
                        ' Switch and button items are wired to the shared handlers that forward
                        ' the event to onMEFCommandHandle. Label items get no handler.
                        AddHandler SwitchButtonItem.ValueChanged, AddressOf addInSwitchButtonValueChanged
                        controlItem = SwitchButtonItem
                    Case "BUTTONITEM"
                        Dim buttonItem As New ButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        buttonItem.KeyTips = pDefine.mKeyName
                        buttonItem.Tag = .mTag '提供搜索条件
                        buttonItem.CommandParameter = .mCommandParameter
                        buttonItem.ForeColor = .mForeColor
                        AddHandler buttonItem.Click, AddressOf addInButtonValueChanged
                        ' A symbol wins over an image file; an image file is loaded only when no
                        ' symbol is set.
                        If Not String.IsNullOrEmpty(.mSymbol) Then
                            buttonItem.Symbol = .mSymbol
                            ' A symbol size of zero or less keeps the item's default size.
                            If .mSymbolSize > 0 Then
                                buttonItem.SymbolSize = .mSymbolSize
                            End If
                            buttonItem.SymbolSet = .mSymbolSet
                            buttonItem.ButtonStyle = eButtonStyle.ImageAndText
                        ElseIf Not String.IsNullOrEmpty(.mImageFile) Then
                            buttonItem.Image = Image.FromFile(.mImageFile)

                            If Not .mImageFixedSize.IsEmpty Then
                                buttonItem.ImageFixedSize = .mImageFixedSize
                            End If

                            buttonItem.ButtonStyle = eButtonStyle.ImageAndText
                        End If
                        ' Left is treated as the default, so the position is only written when it
                        ' differs.
                        If (.mImagePosition <> eImagePosition.Left) Then
                            buttonItem.ImagePosition = .mImagePosition
                        End If
                        controlItem = buttonItem
                End Select
                ' Only a recognised control type reaches the bar.
                If (controlItem IsNot Nothing) Then pBar.Items.Add(controlItem)
            End With
            ' A missing image file makes Image.FromFile throw, which ends here as a failure result
            ' carrying this method's name.
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{C4820F17-AE1B-4B5B-95A2-CF5C1AF4ABCF}", "createControlFromDefind", ex)
        End Try
    End Function


    ''' <summary>
    ''' Same as createControlFromDefind, but items go to the status bar xBarStatus instead of a
    ''' ribbon bar, and buttons with a symbol keep the default symbol set.
    ''' </summary>
    Private Function createStatusControlFromDefind(
                                                   pDefine As UICreateDefine,
                                                   pControlDefine As ControlDefine) _
        As SuccessFailResult
        Try
            If (pControlDefine Is Nothing) Then Return SuccessFailResult.mDoNothing
            With pControlDefine
                Dim controlItem As BaseItem = Nothing
                ' Type names are matched upper-cased here too, and unknown types add nothing but
                ' still return success.
                Select Case pControlDefine.mControlType.ToUpper()
                    Case "LABELITEM"
                        Dim labelItem As New LabelItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        labelItem.CommandParameter = .mCommandParameter
                        labelItem.ForeColor = .mForeColor
                        labelItem.BackColor = .mBackColor
                        labelItem.Tag = .mTag '提供搜索条件
                        labelItem.KeyTips = pDefine.mKeyName

                        controlItem = labelItem
                    Case "SWITCHBUTTONITEM"
                        Dim SwitchButtonItem As New SwitchButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        SwitchButtonItem.CommandParameter = .mCommandParameter
                        SwitchButtonItem.Value = Convert.ToBoolean(.mCommandParameter)
                        SwitchButtonItem.TextColor = .mForeColor
                        SwitchButtonItem.SwitchBackColor = .mBackColor
                        SwitchButtonItem.KeyTips = pDefine.mKeyName
                        SwitchButtonItem.Tag = .mTag '提供搜索条件
                        AddHandler SwitchButtonItem.ValueChanged, AddressOf addInSwitchButtonValueChanged
                        controlItem = SwitchButtonItem
                    Case "BUTTONITEM"
                        Dim buttonItem As New ButtonItem(getBoxName(pDefine.mKeyName, .mName), .mText)
                        buttonItem.KeyTips = pDefine.mKeyName
                        buttonItem.Tag = .mTag '提供搜索条件
                        buttonItem.CommandParameter = .mCommandParameter
                        buttonItem.ForeColor = .mForeColor

                        AddHandler buttonItem.Click, AddressOf addInButtonValueChanged
                        If Not String.IsNullOrEmpty(.mSymbol) Then
                            buttonItem.Symbol = .mSymbol
                            If .mSymbolSize > 0 Then
                                buttonItem.SymbolSize = .mSymbolSize
                            End If
                            buttonItem.ButtonStyle = eButtonStyle.ImageAndText
                        ElseIf Not String.IsNullOrEmpty(.mImageFile) Then
                            buttonItem.Image = Image.FromFile(.mImageFile)

                            If Not .mImageFixedSize.IsEmpty Then
                                buttonItem.ImageFixedSize = .mImageFixedSize
                            End If

                            buttonItem.ButtonStyle = eButtonStyle.ImageAndText
                        End If
                        If (.mImagePosition <> eImagePosition.Left) Then
                            buttonItem.ImagePosition = .mImagePosition
                        End If
                        controlItem = buttonItem
                End Select
                ' Because status items carry the same boxed name, updateControl finds them in
                ' xBarStatus before it searches the ribbon.
                If (controlItem IsNot Nothing) Then xBarStatus.Items.Add(controlItem)
            End With
            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail("{5849AF63-0316-4197-83B9-64050CD21766}", "createStatusControlFromDefind", ex)
        End Try
    End Function


    ''' <summary>
    ''' Sets the text of an add-in control. For example, key "inv" and control "Count" become
    ''' "INV_Count". A status bar item with that name is updated directly; otherwise the name and
    ''' the new text go to callRibbonAction with updateRibbonControl.
    ''' </summary>
    Public Sub updateControl(pKeyName As String, pControlName As String, pValue As String) Implements IHostMainUI.updateControl
        ' Calls that arrive before the window handle exists or after disposal are ignored.
        If IsDisposed OrElse Not IsHandleCreated Then Return
        Try
            Dim newControlName As String = getBoxName(pKeyName, pControlName)
            ' After the text changes, the status bar size is recalculated so longer text is not
            ' cut off, and the ribbon is not searched.
            If xBarStatus.Items.Contains(newControlName) Then
                Dim baseItem As BaseItem = xBarStatus.Items(newControlName)
                baseItem.Text = pValue
                xBarStatus.RecalcSize()
                Exit Sub
            End If

            ' The pair carries the boxed name in mValue1 and the new text in mValue2, which is the
            ' layout updateRibbonControl reads.
            Dim state As New TwoParameter(Of String, String)(newControlName, pValue)
            callRibbonAction(AddressOf updateRibbonControl, state, True)
        Catch ex As Exception
            ' Failures are both posted to the message centre as very important and written to the
            ' debug log with the key, control name and value.
            MyHub.mBase.mMessageCenter.addMessage(ex.Message, EMMessageStatus.ERROR, EMImportanceDegree.idVeryImportance)
            MyHub.mBase.mDebugLog.writerError(Me, ex.Message, String.Format("KeyName:{0},ControlName:{1},pValue{2}", pKeyName, pControlName, pValue))
        End Try
    End Sub

    ''' <summary>
    ''' Clicks an add-in control from code: the boxed name and the value go to callRibbonAction with
    ''' matchControlAndRaiseClick. Failures are only logged, not posted as messages.
    ''' </summary>
    Public Sub raiseControlClick(pKeyName As String, pControlName As String, pValue As String) Implements IHostMainUI.raiseControlClick
        If IsDisposed OrElse Not IsHandleCreated Then Return
        Try

            Dim state As New TwoParameter(Of String, String)(getBoxName(pKeyName, pControlName), pValue)
            callRibbonAction(AddressOf matchControlAndRaiseClick, state, True)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex.Message, String.Format("KeyName:{0},ControlName:{1},pValue{2}", pKeyName, pControlName, pValue))
        End Try
    End Sub


    ''' <summary>
    ''' Callback for callRibbonAction; it is given one item at a time and expects a TwoParameter(Of
    ''' String, String) state. It returns success only for the item it changed and do-nothing for
    ''' every other item.
    ''' </summary>
    Public Function updateRibbonControl(pBaseItem As BaseItem, pState As Object) As SuccessFailResult
        If (IsDisposed OrElse Not IsHandleCreated) Then Return SuccessFailResult.mDoNothing
        Try
            If pBaseItem Is Nothing OrElse pState Is Nothing Then Return SuccessFailResult.mDoNothing
            Dim valueItem As TwoParameter(Of String, String) = CType(pState, TwoParameter(Of String, String))
            ' The name is compared ignoring case, so a control name given in any case still
            ' matches the upper-cased boxed name.
            If (String.Compare(pBaseItem.Name, valueItem.mValue1, True) = 0) Then
                pBaseItem.Text = valueItem.mValue2
                Return SuccessFailResult.mSuccess
            End If
            Return SuccessFailResult.mDoNothing
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Return SuccessFailResult.createFailResultAutoConcat("updateRibbonControl failed", ex)
        End Try
    End Function

    ''' <summary>
    ''' Called for each ribbon item, like updateRibbonControl: the item whose name is the boxed
    ''' control name (ignoring case) gets the value as its command parameter and is clicked.
    ''' </summary>
    Public Function matchControlAndRaiseClick(pBaseItem As BaseItem, pState As Object) As SuccessFailResult
        If (IsDisposed OrElse Not IsHandleCreated) Then Return SuccessFailResult.mDoNothing
        If pBaseItem Is Nothing OrElse pState Is Nothing Then Return SuccessFailResult.mDoNothing
        Dim valueItem As TwoParameter(Of String, String) = CType(pState, TwoParameter(Of String, String))
        If (String.Compare(pBaseItem.Name, valueItem.mValue1, True) = 0) Then
            pBaseItem.CommandParameter = valueItem.mValue2
            pBaseItem.RaiseClick()
            Return SuccessFailResult.mSuccess
        End If
        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' Click handler for add-in buttons. It reads the add-in key from KeyTips and upper-cases it,
    ''' then removes that key from the item name. For example, key "INV" and name "INV_Save" give
    ''' "Save", which is passed with the command parameter to onMEFCommandHandle.
    ''' </summary>
    Private Sub addInButtonValueChanged(sender As Object, e As EventArgs)
        Dim addinButtonItem As ButtonItem = CType(sender, ButtonItem)
        If addinButtonItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(addinButtonItem.KeyTips) Then
            ' Items without KeyTips are ignored, because without the key the owning add-in cannot
            ' be found.
            Dim addinKey As String = addinButtonItem.KeyTips.ToUpper()
            onMEFCommandHandle(addinKey, unBoxName(addinKey, addinButtonItem.Name), CStr(addinButtonItem.CommandParameter))
        End If
    End Sub

    ''' <summary>
    ''' ValueChanged handler for add-in switch buttons. It works like the button handler, but it
    ''' sends the switch's new state.
    ''' </summary>
    Private Sub addInSwitchButtonValueChanged(sender As Object, e As EventArgs)
        Dim addinButtonItem As SwitchButtonItem = CType(sender, SwitchButtonItem)
        If addinButtonItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(addinButtonItem.KeyTips) Then
            ' The current value is written into CommandParameter first, so the add-in receives
            ' "True" or "False" and the parameter stays in step with the switch.
            addinButtonItem.CommandParameter = addinButtonItem.Value.ToString
            Dim addinKey As String = addinButtonItem.KeyTips.ToUpper()
            onMEFCommandHandle(addinKey, unBoxName(addinKey, addinButtonItem.Name), CStr(addinButtonItem.CommandParameter))
        End If
    End Sub


    ''' <summary>
    ''' Builds the name under which an add-in item is stored. With no key, the plain control name is
    ''' used, so items without an add-in key keep their own names.
    ''' </summary>
    Private Function getBoxName(pAddInKey As String, pControlName As String) As String
        If String.IsNullOrEmpty(pAddInKey) Then Return pControlName

        ' Only the key is upper-cased; the control name keeps its case. For example, "inv" and
        ' "Save" give "INV_Save".
        Return pAddInKey.ToUpper & "_" & pControlName
    End Function

    ''' <summary>
    ''' Reverses getBoxName: it drops the key and the one separator character after it.
    ''' </summary>
    Private Function unBoxName(pAddInKey As String, pControlBoxName As String) As String
        If String.IsNullOrEmpty(pAddInKey) Then Return pControlBoxName

        ' The prefix test ignores case. A name that does not start with the key is returned
        ' unchanged.
        If (pControlBoxName.StartsWith(pAddInKey, StringComparison.CurrentCultureIgnoreCase)) Then
            Return pControlBoxName.Substring(pAddInKey.Length + 1)
        End If
        Return pControlBoxName
    End Function


#End Region
#End Region


    ''' <summary>
    ''' Opens the department dialog only for a logged-in user; otherwise it shows the need-login
    ''' message and stops.
    ''' </summary>
    Private Sub xCmdDempartment_Executed(sender As Object, e As EventArgs) Handles mnu2Dept.Click
        If Not MyHub.mBase.mUserManager.isLogin Then

            MsgBox(My.Resources.rsNeedLogin, , My.Application.Info.Title)

            Return
        End If

        ' The dialog is modal to this form and is disposed after it closes.
        Dim frm As New FrmDepart
        frm.ShowDialog(Me)

        frm.Dispose()
    End Sub


    Private Sub xCmdUser_Executed(sender As Object, e As EventArgs) Handles mnu2Operator.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, , My.Application.Info.Title)

            Return
        End If


        Using frm As New FrmOperators
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Opening the goods dialog needs a login and also a passing systemConfigCheckPassword check;
    ''' if either fails, the dialog is not shown.
    ''' </summary>
    Private Sub xCmdProduct_Executed(sender As Object, e As EventArgs) Handles mnu2GoodsInfo.Click
        If Not MyHub.mBase.mUserManager.isLogin Then
            MsgBox(My.Resources.rsNeedLogin, , My.Application.Info.Title)

            Return
        End If

        ' The password check runs only after the login check, so a user who is not logged in is
        ' never asked for it.
        If Not MyHub.mBase.systemConfigCheckPassword() Then Return

        Dim frm As New FrmGoodsBase

        frm.ShowDialog(Me)

        frm.Dispose()
    End Sub

#Region "---------------实现IHostMainUI------------------------------"

    ''' <summary>
    ''' Looks up a Command among this form's designer components by its site name, ignoring case. A
    ''' name with no match gives a do-nothing result.
    ''' </summary>
    Public Function getCommand(pCommandName As String) As ISuccessFailResult(Of Command) Implements Contracts.Main.IMDIForm.getCommand
        For Each item As IComponent In Me.components.Components
            If (String.Compare(item.Site.Name, pCommandName, True) = 0) Then
                Dim cmd As Command = CType(item, Command)
                If cmd IsNot Nothing Then
                    Return SuccessFailResult(Of Command).createSuccessResult(cmd)
                End If
            End If
        Next

        Return SuccessFailResult(Of Command).mDoNothingResult
    End Function

    Public Function getDelegate(pDelegateName As String) As ISuccessFailResult(Of EventHandler) Implements Contracts.Main.IMDIForm.getDelegate
        ' Names are compared upper-cased, so "product", "job" and "user" map to the product,
        ' department and operator menu handlers in any case.
        Select Case pDelegateName.ToUpper
            Case "PRODUCT"
                Return SuccessFailResult(Of EventHandler).createSuccess(AddressOf xCmdProduct_Executed)
            Case "JOB"
                Return SuccessFailResult(Of EventHandler).createSuccess(AddressOf xCmdDempartment_Executed)
            Case "USER"
                Return SuccessFailResult(Of EventHandler).createSuccess(AddressOf xCmdUser_Executed)
        End Select

        ' For any other name, the result is do-nothing, and its message is the requested name
        ' followed by the no-handler resource text.
        Return _
            SuccessFailResult(Of EventHandler).createDoNothing(
                                                               String.Format("{0}{1}", pDelegateName,
                                                               My.Resources.rsNoHandler))
    End Function

    ''' <summary>
    ''' Uses reflection to find the first handler attached to a button's Click event. It reads the
    ''' non-public Events list, finds the key stored in a static non-public field named Click on a
    ''' base type, and returns the first delegate in that event's invocation list.
    ''' </summary>
    Private Function getEventFromItem(pButtonItem As ButtonItem) As SuccessFailResult(Of [Delegate])
        '↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓实现按钮绑定 ↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓↓
        Dim eventProperty As PropertyInfo = pButtonItem.GetType().GetProperty("Events",
                                                                              BindingFlags.IgnoreCase Or
                                                                              BindingFlags.Instance Or
                                                                              BindingFlags.NonPublic)
        '如果不存在Events属性，则直接返回
        If (eventProperty Is Nothing) Then Return SuccessFailResult(Of [Delegate]).mDoNothing

        ' If the Events property exists, its value is taken as the item's EventHandlerList, where
        ' handlers are stored under key objects.
        Dim eventList As EventHandlerList = CType(eventProperty.GetValue(pButtonItem, Nothing), EventHandlerList)
        Dim clickEventKey As FieldInfo = Nothing
        ' The Click key field is searched on base types only, from the nearest parent upwards, and
        ' the first type that has it wins.
        For Each item As Type In getBaseTypes(pButtonItem)
            clickEventKey = item.GetField("Click", BindingFlags.IgnoreCase Or BindingFlags.Static Or BindingFlags.NonPublic)
            If (clickEventKey Is Nothing) Then
            Else
                Exit For
            End If
        Next

        If (clickEventKey Is Nothing) Then Return SuccessFailResult(Of [Delegate]).mDoNothing
        ' No entry under the key means no handler is attached, which gives do-nothing.
        Dim clickEvent As [Delegate] = eventList.Item(clickEventKey.GetValue(pButtonItem))
        If (clickEvent Is Nothing) Then Return SuccessFailResult(Of [Delegate]).mDoNothing
        Dim handlers As [Delegate]() = clickEvent.GetInvocationList()

        ' When several handlers are attached, only the first is returned.
        If handlers.Length > 0 Then
            Return SuccessFailResult(Of [Delegate]).createSuccess(handlers(0))
        Else
            Return SuccessFailResult(Of [Delegate]).createSuccess(Nothing)
        End If
    End Function

    ''' <summary>
    ''' Lists the ancestor types of an object, starting from its direct base type and ending at
    ''' Object. The object's own type is not included, and a null object gives an empty array.
    ''' </summary>
    Private Function getBaseTypes(pObj As Object) As Type()
        If (pObj Is Nothing) Then
            Return New Type() {}
        End If
        Dim objType As Type = pObj.GetType()
        '1,取对象的父节点
        objType = objType.BaseType
        Dim returnValue As New List(Of Type)

        Do While (objType IsNot Nothing)
            returnValue.Add(objType)
            objType = objType.BaseType
        Loop
        Return returnValue.ToArray()
    End Function

    ''' <summary>
    ''' Looks up an event by name on the object's own type, allowing public, non-public, instance
    ''' and static members.
    ''' </summary>
    Private Function getEventInfo(pObj As Object, pEventName As String) As EventInfo
        Dim type As Type = pObj.GetType()
        Return type.GetEvent(pEventName,
                                             BindingFlags.Instance Or BindingFlags.[Static] Or
                                             BindingFlags.[Public] Or
                                             BindingFlags.NonPublic Or BindingFlags.GetField Or
                                             BindingFlags.SetField Or BindingFlags.GetProperty Or
                                             BindingFlags.SetProperty)
    End Function

    ''' <summary>
    ''' Replaces the Command on every ribbon item whose current command has the same name. The work
    ''' is handed to callRibbonAction with replecateCommand.
    ''' </summary>
    Public Function BindingCommand(pCommand As Command) As ISuccessFailResult Implements Contracts.Main.IMDIForm.BindingCommand

        ' A call from another thread re-invokes this method on the UI thread and returns that
        ' call's result, so the ribbon is only changed on the thread that owns it.
        If InvokeRequired Then
            Dim d As New Func(Of Command, ISuccessFailResult)(AddressOf BindingCommand)
            Return DirectCast(Invoke(d, New Object() {pCommand}), ISuccessFailResult)
        Else
            Return callRibbonAction(AddressOf replecateCommand, pCommand)
        End If

    End Function

    ''' <summary>
    ''' Attaches an outside handler to one of two built-in menu items, chosen by name ignoring case.
    ''' Any other name gives do-nothing.
    ''' </summary>
    Public Function BindingDelegate(pName As String, pDelegate As EventHandler) As ISuccessFailResult Implements Contracts.Main.IMDIForm.BindingDelegate
        Select Case pName.ToUpper()
            Case "TANKGROUP" '主菜单, {CE9BC3B5-1E66-412A-B0C1-0B3F2FFBA950}
                ' AddHandler adds to any existing handlers, so binding the same delegate twice
                ' makes it run twice per click.
                AddHandler Me.xMenuTankGroup.Click, pDelegate
                Return SuccessFailResult.mSuccess
            Case "TANK"  '数据菜单中的，仓库设置, {3686DF6D-ADE3-4astcC-BD4B-AF76C5E8AB0D}
                AddHandler Me.mnu2Tank.Click, pDelegate
                Return SuccessFailResult.mSuccess
        End Select

        Return SuccessFailResult.mDoNothing
    End Function

    ''' <summary>
    ''' Callback for BindingCommand. Items without a command are skipped, and the new command
    ''' replaces the old one only when the names are equal.
    ''' </summary>
    Public Function replecateCommand(pBaseItem As BaseItem, pState As Object) As SuccessFailResult
        If pBaseItem Is Nothing OrElse pState Is Nothing OrElse pBaseItem.Command Is Nothing Then Return SuccessFailResult.mDoNothingResult
        Dim cmd As Command = CType(pState, Command)
        ' This name comparison is case-sensitive, unlike the name matching used for controls
        ' above.
        If (pBaseItem.Command.Name = cmd.Name) Then
            pBaseItem.Command = cmd
            Return SuccessFailResult.mSuccessResult
        Else
            Return SuccessFailResult.mDoNothingResult
        End If
    End Function



#End Region

End Class
