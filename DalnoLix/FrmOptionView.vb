' A settings dialog that creates each registered page type, shows its control in its own tab, and
' saves or closes all pages together. Types must be added with addOptionItemType before init
' creates the pages, and init must run before start starts them. _Items keeps the created pages in
' tab order, which saveAll uses to select a failing tab. After every page saves, the global and
' computer options are stored, and on FormClosed every created page is closed, whichever button
' ended the dialog.
Imports CB = DalnoLix.Contracts.Base

''' <summary>
''' 选项: hosts the option pages (IOptionUCItem types registered with
''' GlobalBase.registerOptionConfigType), one tab a page. OK saves every page and closes, Apply
''' saves and stays, Cancel closes the pages unsaved.
''' </summary>
Public Class FrmOptionView
    Inherits Form
    Implements CB.IOptionMaster

    ''' <summary>
    ''' Registered page types, kept without duplicates and created by init in the order they were
    ''' registered.
    ''' </summary>
    Private ReadOnly _Types As New List(Of Type)
    ''' <summary>
    ''' Only pages that were set up successfully; each one is added right after its tab, so index i
    ''' here matches tab i in xTabs.
    ''' </summary>
    Private ReadOnly _Items As New List(Of CB.IOptionUCItem)
    Private WithEvents xTabs As New TabControl With {.Dock = DockStyle.Fill}
    Private WithEvents xHelp As New Label With {.Dock = DockStyle.Bottom, .Height = 22}
    ''' <summary>
    ''' Right-to-left flow puts the first button added (Cancel) at the right edge, so the buttons
    ''' read OK, Apply, Cancel from the left.
    ''' </summary>
    Private WithEvents xButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
    Private WithEvents btnCancel As New Button With {.Text = "取消"}
    Private WithEvents btnApply As New Button With {.Text = "应用"}
    Private WithEvents btnOK As New Button With {.Text = "确定"}

    Public Sub New()
        Me.Text = "选项"
        Me.Size = New Size(760, 560)
        Me.StartPosition = FormStartPosition.CenterParent
        xButtons.Controls.AddRange(New Control() {btnCancel, btnApply, btnOK})
        ' The fill control is added first, so the bottom controls added later are docked before
        ' it: buttons at the very bottom, the help line above them, and the tabs in the remaining
        ' space.
        Me.Controls.Add(xTabs)
        Me.Controls.Add(xHelp)
        Me.Controls.Add(xButtons)
    End Sub

    Public Function addOptionItemType(pItemType As Type) As Lorvinix.Contracts.Share.ISuccessFailResult Implements CB.IOptionMaster.addOptionItemType
        ' Nothing, or a type that does not implement the page interface, gets a failed result;
        ' adding a type already in the list still succeeds.
        If pItemType Is Nothing OrElse Not GetType(CB.IOptionUCItem).IsAssignableFrom(pItemType) Then Return SuccessFailResult.createFail("不是选项页类型")
        If Not _Types.Contains(pItemType) Then _Types.Add(pItemType)
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    ''' Creates each page and its control; a page that fails is left out and reported in the help line.
    ''' </summary>
    Public Function init() As Lorvinix.Contracts.Share.ISuccessFailResult Implements CB.IOptionMaster.init
        For Each lType As Type In _Types
            Try
                Dim lItem As CB.IOptionUCItem = CType(Activator.CreateInstance(lType), CB.IOptionUCItem)
                ' throwIfFalse turns a failed page init into an exception, so that page gets no
                ' tab.
                Dim lControl As UserControl = lItem.init(Me).throwIfFalse().mValue
                ' The page is still shown, but disabled, when a user is logged in and lacks the
                ' page's right key; with no user or no key it stays enabled.
                If Not String.IsNullOrEmpty(lItem.mRightKey) AndAlso MyHub.mBase.user IsNot Nothing AndAlso Not MyHub.mBase.checkPurview(lItem.mRightKey) Then lControl.Enabled = False
                Dim lPage As New TabPage(lItem.mTitle)
                lControl.Dock = DockStyle.Fill
                lPage.Controls.Add(lControl)
                xTabs.TabPages.Add(lPage)
                _Items.Add(lItem)
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, lType.FullName)
                ' When several pages fail, only the last message stays visible, and init still
                ' returns success.
                xHelp.Text = ex.Message
            End Try
        Next
        Return SuccessFailResult.mSuccess
    End Function

    Public Function start() As Lorvinix.Contracts.Share.ISuccessFailResult Implements CB.IOptionMaster.start
        For Each lItem In _Items
            lItem.start()
        Next
        Return SuccessFailResult.mSuccess
    End Function

    Public Sub showHelp(pMessage As String, pMsgType As CB.EMMessageStatus, Optional pAutoCloseSecond As Integer = 0) Implements CB.IOptionMaster.showHelp
        xHelp.Text = pMessage
        ' Only error and fail show in red; success and every other status use the normal text
        ' colour.
        xHelp.ForeColor = If(pMsgType = CB.EMMessageStatus.hasError OrElse pMsgType = CB.EMMessageStatus.fail, Color.Red, SystemColors.ControlText)
    End Sub

    ''' <summary>
    ''' Checks and saves every page; the first page that refuses stops the save and is shown.
    ''' </summary>
    Private Function saveAll() As Boolean
        For Each lItem In _Items
            Try
                ' Each page is checked before it saves, so a page that is not ready writes
                ' nothing, though earlier pages have already saved.
                lItem.checkReady().throwIfFalse()
                ' A page's own apply handler takes the place of its saveData.
                If lItem.mApplyHandler IsNot Nothing Then
                    lItem.mApplyHandler.Invoke().throwIfFalse()
                Else
                    lItem.saveData().throwIfFalse()
                End If
            Catch ex As Exception
                ' Example: if the third page refuses, tab index 2 is selected, pages one and two
                ' have already saved, and the shared options are not stored.
                xTabs.SelectedIndex = _Items.IndexOf(lItem)
                showHelp(ex.Message, CB.EMMessageStatus.hasError)
                Return False
            End Try
        Next
        ' The pages write the global and computer options in memory; they are stored once all pages
        ' have saved.
        MyHub.mBase.mGlobalProperty.save()
        MyHub.mBase.saveComputerOption()
        Return True
    End Function

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        If saveAll() Then showHelp("已保存", CB.EMMessageStatus.success)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' On failure the dialog stays open so the error shown on the failing tab can be corrected.
        If Not saveAll() Then Return
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FrmOptionView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        For Each lItem In _Items
            Try
                ' Each close has its own Try, so one page that throws does not stop the others
                ' from closing.
                lItem.close()
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex)
            End Try
        Next
    End Sub
End Class
