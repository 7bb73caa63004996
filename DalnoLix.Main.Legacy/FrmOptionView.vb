' An options page that copies view settings (page size, single or multi view, index display and
' its image path, font size adjustment) from mBase.mGlobalProperty into its controls and writes
' them back. On Load it keeps a copy of the preview font, then loadData fills the controls and
' sets mLoaded. Change handlers ignore events until mLoaded is set, so filling the controls raises
' no changed event. After that, each edit reruns checkControl and raises changed. saveData writes
' back only after a load and persists only when asked.
Imports DalnoLix.Entity
''' <summary>
''' 视图设置
''' </summary>
''' <remarks></remarks>
Public Class FrmOptionView
    Implements IFormPart

    Public Event changed(ByVal sender As Object, ByVal e As System.EventArgs) Implements IFormPart.changed

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPart.checkControl
        If DesignMode Then Return
        ' The image path box and its browse button are usable only while the index is shown.
        xIndexImage.Enabled = xShowIndex.Checked
        xSelectFile.Enabled = xShowIndex.Checked
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function

    Public Sub loadData() Implements IFormPart.loadData
        udPageSize.Value = mBase.mGlobalProperty.mCommPageSize
        xRadioMultiView.Checked = mBase.mGlobalProperty.mMultiView
        ' Both radios come from one flag, so exactly one is checked; saveData stores only the
        ' multi-view state.
        xRadioSingleView.Checked = Not mBase.mGlobalProperty.mMultiView
        xShowIndex.Checked = mBase.mGlobalProperty.mShowIndex
        xIndexImage.Text = mBase.mGlobalProperty.mIndexImage
        xFontSizeAdjust.Value = mBase.mGlobalProperty.fontSizeAdjust
        ' Set only after every control is filled, so the change handlers fired by those
        ' assignments return early.
        mLoaded = True
        checkControl(Me, False)
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' Without this guard, saving before a load would overwrite the global settings with the
        ' controls' default values.
        If Not mLoaded Then Return
        mBase.mGlobalProperty.mCommPageSize = udPageSize.Value
        mBase.mGlobalProperty.mMultiView = xRadioMultiView.Checked
        mBase.mGlobalProperty.mShowIndex = xShowIndex.Checked
        mBase.mGlobalProperty.mIndexImage = xIndexImage.Text
        mBase.mGlobalProperty.fontSizeAdjust = xFontSizeAdjust.Value
        ' With False, the settings change only in memory.
        If pSaveToStorage Then mBase.mGlobalProperty.save()
    End Sub
    Private Sub xSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSelectFile.Click
        xOpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath
        If xOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xIndexImage.Text = xOpenFileDialog.FileName
        End If
    End Sub

    Private Sub FrmOptionView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Return
        ' The untouched copy means each adjustment scales from the original font and does not
        ' compound on earlier adjustments.
        _font = xFontSizeShow.Font.Clone()
        xFontSizeShow.Font = FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)
        loadData()
    End Sub

    Private Sub ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xIndexImage.TextChanged, _
        xRadioMultiView.CheckedChanged, xRadioSingleView.CheckedChanged, xShowIndex.CheckedChanged, udPageSize.ValueChanged
        If DesignMode Then Return
        If Not mLoaded Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, e)
    End Sub
    ''' <summary>
    ''' Reports key presses in the page size box as edits too, as well as its ValueChanged.
    ''' </summary>
    Private Sub udPageSize_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udPageSize.KeyUp
        If DesignMode Then Return
        If Not mLoaded Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub
    Private _Loaded As Boolean = False
    Public Property mLoaded() As Boolean Implements IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Private _font As Font
    Private Sub xFontSizeAdjust_ValueChanged(sender As Object, e As EventArgs) Handles xFontSizeAdjust.ValueChanged
        ' This handler can run before Load has taken the copy, so the copy is made here on first
        ' use.
        If _font Is Nothing Then
            _font = xFontSizeShow.Font.Clone()
        End If
        xFontSizeShow.Font = FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)
        ' The preview updates even during loading; only the notification waits for mLoaded.
        If Not mLoaded Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub
End Class
