' Provides an options panel that loads global display, index-image, font-size, language and alert
' settings into its controls and writes the edited values back. Control events all funnel into
' onChanged. onChanged marks the panel dirty, refreshes which controls are enabled, and raises
' changed for the host. mLoaded stays False until loadData has filled every control, so events
' fired while populating are ignored. saveData records each old and new value in an operation-log
' dictionary before assigning it, then writes one user-log entry holding the whole dictionary.
#Region " Imports "

Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Main
Imports Lorvinix.WinForm.Helper
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity

#End Region

Public Class UCOptionView
    Inherits System.Windows.Forms.UserControl

#Region " Public methods "

    ''' <summary>
    ''' Once set by onChanged, this dirty flag is what lets saveData do any work.
    ''' </summary>
    Private _changed As YesNoResult = YesNoResult.createNo
    Public Event changed As EventHandler

    ''' <summary>
    ''' Every change path ends here. The mLoaded guard drops events that loadData triggers while it
    ''' assigns control values.
    ''' </summary>
    Public Sub onChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xAlertFormAutoCloseSecond.ValueChanged, xAlertFormAutoClose.CheckedChanged, xNotShowAlertFormWhenAlertToolboxDisplayed.CheckedChanged
        If Not mLoaded Then Return

        _changed.setTrue()

        checkControl(sender, True)

        RaiseEvent changed(sender, e)
    End Sub

    ''' <summary>
    ''' Both parameters are ignored. The index-image box and its browse button are enabled exactly
    ''' when xShowIndex is checked.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If DesignMode Then Return

        xIndexImage.Enabled = xShowIndex.Checked
        xSelectFile.Enabled = xShowIndex.Checked
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try

            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Function loadData() As SuccessFailResult
        Try
            xGBLang.Visible = False

            ' _font keeps an unadjusted copy of the sample label's font, so each size adjustment
            ' starts from the base rather than from an already adjusted font.
            _font = CType(xFontSizeShow.Font.Clone(), System.Drawing.Font)
            xFontSizeShow.Font = ShareModule.FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)

            udPageSize.Value = MyHub.mBase.mGlobalProperty.mCommPageSize
            xRadioMultiView.Checked = MyHub.mBase.mGlobalProperty.mMultiView
            xRadioSingleView.Checked = Not MyHub.mBase.mGlobalProperty.mMultiView

            xShowIndex.Checked = MyHub.mBase.mGlobalProperty.mShowIndex
            xIndexImage.Text = MyHub.mBase.mGlobalProperty.mIndexImage
            ' Assigning this value raises xFontSizeAdjust_ValueChanged, which redraws the sample.
            ' It does not mark a change or dispose anything, because mLoaded is still False.
            xFontSizeAdjust.Value = MyHub.mBase.mGlobalProperty.fontSizeAdjust

            xLanguage.DisplayMember = "mText"
            xLanguage.ValueMember = "mValue"
            ' The list items expose mText for display and mValue for the enum value, matching the
            ' members set just above.
            xLanguage.DataSource = EnumHelper.getValueDescriptionList(Of Lorvinix.Multilingual.EMLanguage)()
            xLanguage.SelectedValue = MyHub.mMultilingualHelper.mConfig.mLanguageEM

            xNotShowAlertFormWhenAlertToolboxDisplayed.Checked = MyHub.mBase.mGlobalProperty.mNotShowAlertFormWhenAlertToolboxDisplayed
            xAlertFormAutoClose.Checked = MyHub.mBase.mGlobalProperty.mAlertFormAutoClose
            xAlertFormAutoCloseSecond.Value = MyHub.mBase.mGlobalProperty.mAlertFormAutoCloseSecond

            ' mLoaded is set only after every control holds its stored value, and checkControl
            ' then sets the initial enabled state.
            mLoaded = True
            checkControl(Me, False)

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return SuccessFailResult.createExceptionFail(ex)
        End Try
    End Function

    Public Function saveData() As SuccessFailResult
        ' A panel that was never loaded, or had no edits, returns mDoNothing and leaves the
        ' settings and logs untouched.
        If Not mLoaded Then Return SuccessFailResult.mDoNothing
        If _changed.isFalse Then Return SuccessFailResult.mDoNothing

        Try
            '--------------------------------------------------------------------------
            '            1. Save systemOptionView
            Dim pOldValues As System.Collections.IDictionary = MyHub.mBase.mOperationLog.beginAndCreateFirstDictionary("CommPageSize", MyHub.mBase.mGlobalProperty.mCommPageSize, CInt(udPageSize.Value)).throwIfFalse.mValue

            MyHub.mBase.mGlobalProperty.mCommPageSize = CInt(udPageSize.Value)

            ' Each setting is logged before it is assigned, so the dictionary gets the previous
            ' value as old. A throw partway leaves earlier settings already assigned.
            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "MultiView", MyHub.mBase.mGlobalProperty.mMultiView, xRadioMultiView.Checked).throwIfFalse()
            MyHub.mBase.mGlobalProperty.mMultiView = xRadioMultiView.Checked

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "ShowIndex", MyHub.mBase.mGlobalProperty.mShowIndex, xShowIndex.Checked).throwIfFalse()
            MyHub.mBase.mGlobalProperty.mShowIndex = xShowIndex.Checked

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "IndexImage", MyHub.mBase.mGlobalProperty.mIndexImage, xIndexImage.Text).throwIfFalse()
            MyHub.mBase.mGlobalProperty.mIndexImage = xIndexImage.Text

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "FontSizeAdjust", MyHub.mBase.mGlobalProperty.fontSizeAdjust, xFontSizeAdjust.Value).throwIfFalse()
            MyHub.mBase.mGlobalProperty.fontSizeAdjust = xFontSizeAdjust.Value

            ' SelectedIndex is -1 when no language is selected, and then the stored language is
            ' left as it was.
            If xLanguage.SelectedIndex >= 0 Then
                MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "Language", MyHub.mMultilingualHelper.mConfig.mLanguageEM, CType(xLanguage.SelectedValue, Lorvinix.Multilingual.EMLanguage)).throwIfFalse()
                MyHub.mMultilingualHelper.mConfig.mLanguageEM = CType(xLanguage.SelectedValue, Lorvinix.Multilingual.EMLanguage)
            End If

            ' A reported change in the language config sets the restart flag and persists the
            ' config.
            If MyHub.mMultilingualHelper.mConfig.mChanged Then
                MyHub.mBase.mRestartFlag = True
                MyHub.mMultilingualHelper.saveConfig()
            End If

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "mNotShowAlertFormWhenAlertToolboxDisplayed", MyHub.mBase.mGlobalProperty.mNotShowAlertFormWhenAlertToolboxDisplayed, xNotShowAlertFormWhenAlertToolboxDisplayed.Checked).throwIfFalse()
            MyHub.mBase.mGlobalProperty.mNotShowAlertFormWhenAlertToolboxDisplayed = xNotShowAlertFormWhenAlertToolboxDisplayed.Checked

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "mAlertFormAutoClose", MyHub.mBase.mGlobalProperty.mAlertFormAutoClose, xAlertFormAutoClose.Checked).throwIfFalse()
            MyHub.mBase.mGlobalProperty.mAlertFormAutoClose = xAlertFormAutoClose.Checked

            MyHub.mBase.mOperationLog.addToDictionary(pOldValues, "mAlertFormAutoCloseSecond", MyHub.mBase.mGlobalProperty.mAlertFormAutoCloseSecond, xAlertFormAutoCloseSecond.Value).throwIfFalse()
            ' The up-down Value is a Decimal, so CInt converts it for the integer setting.
            MyHub.mBase.mGlobalProperty.mAlertFormAutoCloseSecond = CInt(xAlertFormAutoCloseSecond.Value)

            MyHub.mBase.mAppLog.addUserLog(EMLogType.modify, ExtendModuleEnum.manager, My.Resources.rsChangedSystemOptionView, pOldValues)

            Return SuccessFailResult.mSuccess
        Catch ex As Exception
            Return MyHub.mBase.createExceptionResultAndLog("{D27725DE-B59D-4E3A-9875-42453DB030BA}", ex, "save failed")
        End Try
    End Function

    ''' <summary>
    ''' The dialog opens in the application folder. The chosen path is written to the index-image
    ''' box, and the change is flagged.
    ''' </summary>
    Private Sub xSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSelectFile.Click
        xOpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath
        If xOpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            xIndexImage.Text = xOpenFileDialog.FileName
            onChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Any load failure is logged and shown in a message box instead of being thrown from the Load
    ''' event.
    ''' </summary>
    Private Sub FrmOptionView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Return

        Try
            loadData().throwIfFalse()
        Catch ex As Exception
            MyHub.mBase.createExceptionResultAndLogAndMsgbox("{EF1180C9-A398-4E65-9B8F-F28781996155}", ex, "")
        End Try
    End Sub

    Private Sub ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xIndexImage.TextChanged, xRadioMultiView.CheckedChanged, xRadioSingleView.CheckedChanged, xShowIndex.CheckedChanged, xLanguage.SelectedIndexChanged, udPageSize.ValueChanged
        If DesignMode Then Return
        If Not mLoaded Then Return

        onChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Typed digits in the up-down box may not reach Value right away, so a key release also counts
    ''' as a change.
    ''' </summary>
    Private Sub udPageSize_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udPageSize.KeyUp
        If DesignMode Then Return
        If Not mLoaded Then Return

        onChanged(sender, e)
    End Sub

#End Region

#Region "Private Member"
    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Private _font As System.Drawing.Font

#End Region

    ''' <summary>
    ''' The new font is computed from the base copy. The previous font is disposed only after
    ''' loading finishes, and only when it is neither the base nor the font just returned. onChanged
    ''' itself ignores the event during loading.
    ''' </summary>
    Private Sub xFontSizeAdjust_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xFontSizeAdjust.ValueChanged
        If _font Is Nothing Then _font = CType(xFontSizeShow.Font.Clone(), System.Drawing.Font)
        Dim pOldFont As System.Drawing.Font = xFontSizeShow.Font
        xFontSizeShow.Font = ShareModule.FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)
        If mLoaded AndAlso pOldFont IsNot _font AndAlso pOldFont IsNot xFontSizeShow.Font Then pOldFont.Dispose()
        onChanged(sender, e)
    End Sub
End Class
