' Collects settings for importing a tank volume table and a static-pressure table from an Excel
' file and hands them back through public fields. The caller sets mVolumeShow and mPressShow
' before the form loads, and Load fills the unit combo boxes only for the panels it shows. The
' file picker and both import check boxes call checkControl, which keeps OK disabled until an
' existing file and at least one table are chosen. On OK the inputs are validated and copied into
' the fields, and DialogResult is set to OK so a modal caller can read them.
Imports Lorvinix.ShareModuleV200

Public Class FrmVolumeInputExcel
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Assigned only after every check in btnOK_Click passes; a cancelled dialog leaves it
    ''' unchanged.
    ''' </summary>
    Public excelPath As String ' Excel 文件的完整路径

    '罐容表行列设置
    Public mVolumeRowBegin As Integer
    ''' <summary>
    ''' Together with mVolumeRowBegin this forms an inclusive row range; btnOK_Click requires both
    ''' to be nonzero and begin not above end.
    ''' </summary>
    Public mVolumeRowEnd As Integer
    Public mColHeight As String
    Public mColValue As String

    ' 静压表行列设置
    Public mPressRowBegin As Integer
    ''' <summary>
    ''' Same inclusive range rule as the volume rows, checked separately for the pressure table.
    ''' </summary>
    Public mPressRowEnd As Integer
    Public mPColHeight As String
    Public mPColValue As String

    '单位转换,默认值为不转换
    Public mVolumeHeightUnitChange As Decimal = 1
    ''' <summary>
    ''' Multipliers read from the unit combo boxes: 1 leaves values as read, the height factors 10,
    ''' 100 and 1000 scale to millimetres, and 1/1000 turns litres into cubic units. Each keeps its
    ''' default of 1 when its panel is hidden.
    ''' </summary>
    Public mVolumeUnitChange As Decimal = 1
    Public mPressHeightUnitChange As Decimal = 1
    Public mPressVolumeUnitChange As Decimal = 1

    '是否要append
    Public mAppendVolume As Boolean = False
    ''' <summary>
    ''' Each flag is copied from its Append check box only when that panel is shown; otherwise it
    ''' stays False.
    ''' </summary>
    Public mAppendPress As Boolean = False

    'Panel显示或隐藏
    Public Property mVolumeShow As Boolean = True
    ''' <summary>
    ''' Both flags are read in Load and btnOK_Click, so they must be set before the form is shown.
    ''' </summary>
    Public Property mPressShow As Boolean = True
    Private Sub FrmExcel_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' Combo boxes are filled only for shown panels, and btnOK_Click reads their SelectedItem
        ' under the same flag, so a hidden panel's empty combos are never read.
        If mVolumeShow Then
            loadHeightUnitChange(xVolumeHeightUnitChange)
            loadVolumeUnitChange(xVolumeUnitChange)
            xPanelVolume.Visible = True
        Else
            xPanelVolume.Visible = False
        End If

        If mPressShow Then
            loadHeightUnitChange(xPressHeightUnitChange)
            loadVolumeUnitChange(xPressVolumeUnitChange)
            xPanelPress.Visible = True
        Else
            xPanelPress.Visible = False
        End If


        ' Sets the initial OK state; with an empty path OK starts disabled.
        checkControl()
    End Sub

    Private Sub btnOpenFile_Click(sender As Object, e As EventArgs) Handles btnOpenFile.Click
        Dim lFI As System.IO.FileInfo
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            lFI = New System.IO.FileInfo(OpenFileDialog1.FileName)
            ' The extension comparison ignores case; any other extension is still accepted if the
            ' user answers Yes.
            If (String.Compare(lFI.Extension, ".xls", True) <> 0 _
               AndAlso String.Compare(lFI.Extension, ".xlsx", True) <> 0) Then
                If (MsgBox("当前选择的文件不是标准的Excel文件格式，是否继续？", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No) Then
                    Exit Sub
                End If
            End If
            txtExcelPath.Text = OpenFileDialog1.FileName
        End If

        ' Runs even when the dialog is cancelled, so OK tracks whatever path is in the text box.
        checkControl()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim lPath As String

        lPath = txtExcelPath.Text
        ' Checks run in order: file exists, at least one table selected, then each selected
        ' table's columns and rows. The first failure shows a message and leaves the form open
        ' with DialogResult unset.
        If IO.File.Exists(lPath) And lPath <> "" Then
            If Not xInputPress.Checked AndAlso Not xInputVolume.Checked Then    '不执行任何事项
                MsgBox("请进行表数据导入设置．", MsgBoxStyle.OkOnly, Application.ProductName)
                Exit Sub
            End If

            ' Settings are taken only when the table is both checked and its panel shown; a
            ' checked but hidden section is skipped without validation.
            If xInputVolume.Checked AndAlso mVolumeShow Then
                mVolumeRowBegin = Convert.ToInt32(xVolumeRowBegin.Value)
                mVolumeRowEnd = Convert.ToInt32(xVolumeRowEnd.Value)
                mColHeight = xColHeight.Text
                mColValue = xColValue.Text

                If (mColHeight = "" Or mColValue = "") Then
                    MsgBox("罐容表高度列或值列不能为空．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If

                ' A zero comes from an unset numeric input; for example, begin 5 and end 3 pass
                ' this test but fail the next one.
                If (mVolumeRowBegin = 0 Or mVolumeRowEnd = 0) Then
                    MsgBox("罐容表开始行或结束行不能为空．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If

                If (mVolumeRowBegin > mVolumeRowEnd) Then
                    MsgBox("罐容表开始行不能大于结束行．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If
            End If

            If xInputPress.Checked AndAlso mPressShow Then
                mPressRowBegin = Convert.ToInt32(xPressRowBegin.Value)
                mPressRowEnd = Convert.ToInt32(xPressRowEnd.Value)
                mPColHeight = xPColHeight.Text
                mPColValue = xPColValue.Text

                If (mPColHeight = "" Or mPColValue = "") Then
                    MsgBox("静压表高度列或值列不能为空．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If

                If (mPressRowBegin = 0 Or mPressRowEnd = 0) Then
                    MsgBox("静压表开始行或结束行不能为空．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If

                If (mPressRowBegin > mPressRowEnd) Then
                    MsgBox("静压表开始行不能大于结束行．", MsgBoxStyle.OkOnly, Application.ProductName)
                    Exit Sub
                End If
            End If

            ' Reached only after every selected table passed. The unit and append values below are
            ' written for any shown panel, even if its import box is unchecked.
            excelPath = lPath

            If mVolumeShow Then
                ' SelectedItem is one of the ValueObject items added at load, and index 0 was
                ' selected there, so the cast has an item to read.
                mVolumeHeightUnitChange = DirectCast(xVolumeHeightUnitChange.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Double)).mValue
                mVolumeUnitChange = DirectCast(xVolumeUnitChange.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Double)).mValue

                mAppendVolume = xVolumeAppend.Checked
            End If

            If mPressShow Then
                mPressHeightUnitChange = DirectCast(xPressHeightUnitChange.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Double)).mValue
                mPressVolumeUnitChange = DirectCast(xPressVolumeUnitChange.SelectedItem, Lorvinix.ShareModule.ValueObject(Of Double)).mValue

                mAppendPress = xPressAppend.Checked
            End If

            ' Setting DialogResult closes a modally shown form and returns OK to the caller.
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("Excel 文件并不存在，请重新选择．", MsgBoxStyle.OkOnly, Application.ProductName)
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Toggles this table's row and column inputs and its inner panel to match the check box, then
    ''' recomputes the OK state.
    ''' </summary>
    Private Sub xInputVolume_CheckedChanged(sender As Object, e As EventArgs) Handles xInputVolume.CheckedChanged
        Dim lState As Boolean
        lState = xInputVolume.Checked
        xPanelVolume2.Enabled = lState
        xVolumeRowBegin.Enabled = lState
        xVolumeRowEnd.Enabled = lState
        xColHeight.Enabled = lState
        xColValue.Enabled = lState

        checkControl()
    End Sub

    Private Sub xInputPress_CheckedChanged(sender As Object, e As EventArgs) Handles xInputPress.CheckedChanged
        Dim lState As Boolean
        lState = xInputPress.Checked
        xPanelPress2.Enabled = lState
        xPressRowBegin.Enabled = lState
        xPressRowEnd.Enabled = lState
        xPColValue.Enabled = lState
        xPColHeight.Enabled = lState
        ' The copy button follows the pressure check box because it writes into the pressure
        ' inputs.
        xCopy.Enabled = lState

        checkControl()
    End Sub

    ''' <summary>
    ''' Only toggles the label and count input; no public field records these settings.
    ''' </summary>
    Private Sub xSeparate1_CheckedChanged(sender As Object, e As EventArgs) Handles xSeparateVolume.CheckedChanged
        xSeparateLab1.Enabled = xSeparateVolume.Checked
        xSeparateNumVolume.Enabled = xSeparateVolume.Checked

    End Sub

    Private Sub xSeparate2_CheckedChanged(sender As Object, e As EventArgs) Handles xSeparatePress.CheckedChanged
        xSeparateLab2.Enabled = xSeparatePress.Checked
        xSeparateNumPress.Enabled = xSeparatePress.Checked
    End Sub
    ''' <summary>
    ''' OK needs a non-empty path to an existing file and at least one checked table; the file is
    ''' not opened here.
    ''' </summary>
    Private Sub checkControl()
        btnOK.Enabled = False
        If txtExcelPath.Text.Length > 0 AndAlso IO.File.Exists(txtExcelPath.Text) Then
            btnOK.Enabled = xInputPress.Checked OrElse xInputVolume.Checked
        End If
    End Sub
    ''' <summary>
    ''' Each item pairs a label with a factor that multiplies heights. Items are appended rather
    ''' than replaced, and index 0, factor 1, becomes the selected default.
    ''' </summary>
    Private Sub loadHeightUnitChange(ByVal pCombox As ComboBox)
        Dim lItem As ComboBox
        lItem = pCombox
        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("不变", 1))

        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("厘米转换为毫米", 10))
        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("分米转换为毫米", 100))
        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("米转化为毫米", 1000))

        lItem.DisplayMember = "mText"
        lItem.ValueMember = "mValue"
        lItem.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Follows the same pattern as loadHeightUnitChange with factors 1 and 0.001, so 2500 litres
    ''' becomes 2.5.
    ''' </summary>
    Private Sub loadVolumeUnitChange(ByVal pCombox As ComboBox)
        Dim lItem As ComboBox
        lItem = pCombox
        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("不变", 1))

        lItem.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Double)("升转化为立方", 1 / 1000))

        lItem.DisplayMember = "mText"
        lItem.ValueMember = "mValue"
        lItem.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Copies the volume settings into the pressure inputs and moves the value column one step
    ''' right. For example, volume value index 2 gives pressure index 3. When the volume value is at
    ''' or past the last index of its own list, the pressure value takes the last index of the
    ''' pressure list.
    ''' </summary>
    Private Sub xCopy_Click(sender As Object, e As EventArgs) Handles xCopy.Click
        xPressRowBegin.Value = xVolumeRowBegin.Value
        xPressRowEnd.Value = xVolumeRowEnd.Value
        xPColHeight.SelectedIndex = xColHeight.SelectedIndex
        If xColValue.SelectedIndex >= xColValue.Items.Count - 1 Then
            xPColValue.SelectedIndex = xPColValue.Items.Count - 1
        Else
            xPColValue.SelectedIndex = xColValue.SelectedIndex + 1
        End If

        ' Copying indices works because both unit combos are filled by the same loaders, so equal
        ' indices mean equal factors.
        xPressHeightUnitChange.SelectedIndex = xVolumeHeightUnitChange.SelectedIndex
        xPressVolumeUnitChange.SelectedIndex = xVolumeUnitChange.SelectedIndex
        xPressAppend.Checked = xVolumeAppend.Checked


        xSeparatePress.Checked = xSeparateVolume.Checked
        xSeparateNumPress.Value = xSeparateNumVolume.Value
    End Sub

    Private Sub FrmVolumeInputExcel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
End Class
