' An options panel that edits the view settings held in MyHub.mBase.mGlobalProperty: page size,
' multi or single view, index display with an image path, and a font size adjustment previewed on
' a sample control. On load it clones the sample font, fills the controls through loadData, and
' then sets mLoaded. After that, control changes run checkControl and raise changed. saveData
' copies the control values back only once loading is done, refreshes the list view, and persists
' them when asked.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Public Class FrmOptionView
    Implements IFormPart

    Public Shadows Event changed As EventHandler Implements IFormPart.changed

    ''' <summary>
    ''' Gates saveData and the changed event, so values set while loadData fills the controls are
    ''' not reported as edits.
    ''' </summary>
    Private _Loaded As Boolean = False
    Dim _font As Drawing.Font

    Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Enables the image path box and its file picker only while index display is checked; sender
    ''' and pIsChange are not used here.
    ''' </summary>
    Shadows Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If Not Me.DesignMode Then

            xIndexImage.Enabled = xShowIndex.Checked
            xSelectFile.Enabled = xShowIndex.Checked

        End If
    End Sub

    ''' <summary> 
    ''' 检查界面控件录入内容的有效性。 如果成功，返回True; 
    ''' 失败，弹出警告，返回 False 
    ''' </summary> 
    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try       

            Return True

        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function

    Public Sub loadData() Implements IFormPart.loadData

        udPageSize.Value = MyHub.mBase.mGlobalProperty.mCommPageSize
        xRadioMultiView.Checked = MyHub.mBase.mGlobalProperty.mMultiView
        xRadioSingleView.Checked = Not xRadioMultiView.Checked
        xShowIndex.Checked = MyHub.mBase.mGlobalProperty.mShowIndex
        xIndexImage.Text = MyHub.mBase.mGlobalProperty.mIndexImage
        xFontSizeAdjust.Value = MyHub.mBase.mGlobalProperty.fontSizeAdjust

        ' Set only after the control assignments above, so on first load their change events do
        ' not raise changed.
        Me.mLoaded = True
        Me.checkControl(Me, False)

    End Sub

    Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData


        ' Before loadData runs, the controls hold designer defaults, so nothing is copied and the
        ' stored settings are not overwritten.
        If Me.mLoaded Then

            MyHub.mBase.mGlobalProperty.mCommPageSize = udPageSize.Value
            MyHub.mBase.mGlobalProperty.mMultiView = xRadioMultiView.Checked
            MyHub.mBase.mGlobalProperty.mShowIndex = xShowIndex.Checked
            MyHub.mBase.mGlobalProperty.mIndexImage = xIndexImage.Text
            MyHub.mBase.mGlobalProperty.fontSizeAdjust = xFontSizeAdjust.Value
            '
            MyHub.mBase.mGlobalProperty.updateIntoListView()

            ' With pSaveToStorage False, the values change only in memory and in the list view.
            If pSaveToStorage Then

                MyHub.mBase.mGlobalProperty.save()

            End If

        End If

    End Sub

    Private Sub xSelectFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSelectFile.Click

        Me.xOpenFileDialog.InitialDirectory = My.Application.Info.DirectoryPath

        If xOpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Me.xIndexImage.Text = xOpenFileDialog.FileName

        End If

    End Sub

    Private Sub FrmOptionView_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        If Not Me.DesignMode Then
            '
            _font = xFontSizeShow.Font.Clone
            ' _font keeps an unscaled copy, so each adjustment scales from the original size
            ' instead of compounding on the last scaled font.
            xFontSizeShow.Font = FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)
            '
            Me.loadData()

        End If

    End Sub

    ''' <summary>
    ''' 负责各种控件的值发生了改变，则启动checkControl
    ''' </summary>
    Private Sub ValueChanged(sender As Object, e As EventArgs) Handles xRadioMultiView.CheckedChanged, xRadioSingleView.CheckedChanged,
        xShowIndex.CheckedChanged, xIndexImage.TextChanged, udPageSize.ValueChanged

        ' Font size changes are handled separately in xFontSizeAdjust_ValueChanged.
        If Not Me.DesignMode And Me.mLoaded Then

            Me.checkControl(sender, True)
            RaiseEvent changed(sender, e)

        End If

    End Sub

    ''' <summary>
    ''' Also raises changed on key release in the page size box, so typing is reported without
    ''' waiting for ValueChanged.
    ''' </summary>
    Private Sub udPageSize_KeyUp(sender As Object, e As KeyEventArgs) Handles udPageSize.KeyUp

        If Not Me.DesignMode And Me.mLoaded Then

            Me.checkControl(sender, True)
            RaiseEvent changed(sender, EventArgs.Empty)

        End If
    End Sub

    Public Property mLoaded As Boolean Implements IFormPart.mLoaded
        Get
            Return Me._Loaded
        End Get
        Set(value As Boolean)
            Me._Loaded = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike ValueChanged, this handler updates the preview before mLoaded is set; changed is
    ''' raised only after loading.
    ''' </summary>
    Private Sub xFontSizeAdjust_ValueChanged(sender As Object, e As EventArgs) Handles xFontSizeAdjust.ValueChanged

        ' If this fires before the Load handler has cloned the sample font, the clone is taken
        ' here so the base font is never Nothing.
        If _font Is Nothing Then
            _font = xFontSizeShow.Font.Clone
        End If

        xFontSizeShow.Font = FontHelper.adjustFontSize(_font, xFontSizeAdjust.Value)
        '
        If Me.mLoaded Then
            checkControl(sender, True)
            RaiseEvent changed(sender, EventArgs.Empty)
        End If

    End Sub
End Class
