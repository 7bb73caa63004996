' Lets the user choose which columns of a history grid to show, and pick up to three extra fields
' from the properties of EnrafGPUExtendCommand. The caller passes the grid and its default column
' indices through setDataGridView before the dialog loads. Load fills the checklist from the
' grid's columns and the three combo boxes by reflection, then restores the saved extra-field
' choices. OK checks the input, writes the extra-field choices back to the shared MyProperty
' object and exposes the checked column indices through mShowField and mShowFieldString.
Imports Lorvinix.ShareModuleV200
Imports System.ComponentModel
Imports System.Reflection
Imports DalnoLix.Entity

Public Class DlgViewFieldConfigForHistory
    Private _dataGridView As DataGridView
    Private _defaultVisiableColumn As List(Of Integer)
    Private _load As Boolean = False

    ''' <summary>
    ''' Must be called before the form loads, because Load reads the grid; if it is never called,
    ''' the checklist stays empty.
    ''' </summary>
    Public Sub setDataGridView(ByVal pDGV As DataGridView, ByVal pDefaultVisiableColumn As List(Of Integer))
        _dataGridView = pDGV
        _defaultVisiableColumn = pDefaultVisiableColumn
    End Sub

    Private _ShowField As List(Of String)
    ''' <summary>
    ''' Holds the checked column indices as strings. It stays Nothing until OK has been clicked.
    ''' </summary>
    Public ReadOnly Property mShowField() As List(Of String)
        Get
            Return _ShowField
        End Get
    End Property


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        _ShowField = New List(Of String)
        ' Each checked item's mValue is the grid column's Index stored at load, so checking
        ' columns 0, 3 and 7 gives "0", "3" and "7".
        For Each i As Integer In xField.CheckedIndices
            _ShowField.Add(CStr(CType(xField.Items(i), Lorvinix.ShareModule.ValueObject(Of Integer)).mValue))
        Next

        mShowFieldString = String.Join(",", _ShowField.ToArray())

        ' The limit counts the joined text with its commas, so "0,3,7" counts as 5 characters
        ' against 200.
        If mShowFieldString.Length > 200 Then
            MsgBox("设置的字段总量超过最大数。无法继续设置", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        ' An enabled extra field needs a selected item; the combo boxes can be empty only when
        ' EnrafGPUExtendCommand has no public properties.
        If xExtendFieldEnable1.Checked Then
            If xExtendField1.SelectedItem Is Nothing Then
                MsgBox("请选择启用的扩展字段1", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
        End If

        If xExtendFieldEnable2.Checked Then
            If xExtendField2.SelectedItem Is Nothing Then
                MsgBox("请选择启用的扩展字段2", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
        End If

        If xExtendFieldEnable3.Checked Then
            If xExtendField3.SelectedItem Is Nothing Then
                MsgBox("请选择启用的扩展字段3", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
        End If

        ' Reached only after every check has passed, so MyProperty is never changed by a rejected
        ' click.
        saveExtendConfig()


        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DlgViewFieldConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If _dataGridView IsNot Nothing Then
            For Each Col As DataGridViewColumn In _dataGridView.Columns
                ' Columns whose header starts with "Column" are skipped. A column is listed when
                ' its DataPropertyName is empty or differs from its header: header "Level" bound
                ' to "mLevel" is listed, while header "Level" bound to "Level" is not.
                If Not Col.HeaderText.StartsWith("Column") Then
                    If Not Col.DataPropertyName = Col.HeaderText OrElse String.IsNullOrEmpty(Col.DataPropertyName) Then
                        ' Each item starts checked when its grid column is currently visible.
                        xField.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Integer)(Col.HeaderText, Col.Index), Col.Visible)
                    End If
                End If
            Next
        End If

        initExtendCombox()
        loadExtendConfig()

        ' Set last, so the CheckedChanged handlers ignore the changes made while loading.
        _load = True
    End Sub

    Public mShowFieldString As String

    Private Sub xDefault_Click(sender As Object, e As EventArgs) Handles xDefault.Click
        Dim result As MsgBoxResult = MsgBox("确定要重置为默认状态?", MsgBoxStyle.YesNo, My.Settings.projectName)
        If result = MsgBoxResult.No Then Exit Sub

        ' Clears every check first, so when the default list is Nothing or empty the dialog ends
        ' with no column checked.
        For Each i As Integer In xField.CheckedIndices
            xField.SetItemChecked(i, False)
        Next

        If _defaultVisiableColumn IsNot Nothing AndAlso _defaultVisiableColumn.Count <> 0 Then
            For index As Int32 = 0 To xField.Items.Count - 1
                Dim dataObj As Lorvinix.ShareModule.ValueObject(Of Integer) = TryCast(xField.Items(index), Lorvinix.ShareModule.ValueObject(Of Integer))
                ' Matches by grid column index, not by position in the checklist, because skipped
                ' columns make the two differ.
                If dataObj IsNot Nothing AndAlso _defaultVisiableColumn.Contains(dataObj.mValue) Then
                    xField.SetItemChecked(index, True)
                End If
            Next

            ' The extra fields are switched off only when a default list exists, inside the same
            ' branch as the re-checking.
            xExtendFieldEnable1.Checked = False
            xExtendFieldEnable2.Checked = False
            xExtendFieldEnable3.Checked = False
        End If
    End Sub

    Private Sub xExtendFieldEnable1_CheckedChanged(sender As Object, e As EventArgs) Handles xExtendFieldEnable1.CheckedChanged
        ' Before Load finishes, loadExtendConfig sets Enabled directly instead.
        If _load Then
            xExtendField1.Enabled = xExtendFieldEnable1.Checked
        End If
    End Sub

    Private Sub xExtendFieldEnable2_CheckedChanged(sender As Object, e As EventArgs) Handles xExtendFieldEnable2.CheckedChanged
        If _load Then
            xExtendField2.Enabled = xExtendFieldEnable2.Checked
        End If
    End Sub

    Private Sub xExtendFieldEnable3_CheckedChanged(sender As Object, e As EventArgs) Handles xExtendFieldEnable3.CheckedChanged
        If _load Then
            xExtendField3.Enabled = xExtendFieldEnable3.Checked
        End If
    End Sub

    Private Sub initExtendCombox()
        ' The item text is the property's DisplayName attribute, or its name when it has none,
        ' while the stored value is always the property name. The same list goes into all three
        ' boxes.
        Dim p() As PropertyInfo = GetType(EnrafGPUExtendCommand).GetProperties()

        For Each i As PropertyInfo In p
            Dim displayName As String = i.Name

            If i.IsDefined(GetType(DisplayNameAttribute), True) Then
                displayName = CType(Attribute.GetCustomAttribute(i, GetType(DisplayNameAttribute)), DisplayNameAttribute).DisplayName
            End If

            xExtendField1.Items.Add(New Lorvinix.ShareModule.ValueObject(displayName, i.Name))
            xExtendField2.Items.Add(New Lorvinix.ShareModule.ValueObject(displayName, i.Name))
            xExtendField3.Items.Add(New Lorvinix.ShareModule.ValueObject(displayName, i.Name))
        Next

        If xExtendField1.Items.Count > 0 Then
            xExtendField1.SelectedIndex = 0
        End If
        If xExtendField2.Items.Count > 0 Then
            xExtendField2.SelectedIndex = 0
        End If
        If xExtendField3.Items.Count > 0 Then
            xExtendField3.SelectedIndex = 0
        End If
    End Sub

    Private Sub loadExtendConfig()
        Dim p As MyProperty = MyHub.mModuleMain.mProperty

        ' Enabled is set here directly because _load is still False, so the CheckedChanged
        ' handlers skip the next three assignments.
        xExtendField1.Enabled = p.mEnrafGPUExtendCommandUD1Enable
        xExtendField2.Enabled = p.mEnrafGPUExtendCommandUD2Enable
        xExtendField3.Enabled = p.mEnrafGPUExtendCommandUD3Enable

        xExtendFieldEnable1.Checked = p.mEnrafGPUExtendCommandUD1Enable
        xExtendFieldEnable2.Checked = p.mEnrafGPUExtendCommandUD2Enable
        xExtendFieldEnable3.Checked = p.mEnrafGPUExtendCommandUD3Enable

        DalnoLix.ShareModule.ComboBoxHelper.setValue(xExtendField1, p.mEnrafGPUExtendCommandUD1)
        DalnoLix.ShareModule.ComboBoxHelper.setValue(xExtendField2, p.mEnrafGPUExtendCommandUD2)
        DalnoLix.ShareModule.ComboBoxHelper.setValue(xExtendField3, p.mEnrafGPUExtendCommandUD3)

        ' Clears only the local variable; the shared MyProperty object is left as it is.
        p = Nothing
    End Sub

    Private Sub saveExtendConfig()
        Dim p As MyProperty = MyHub.mModuleMain.mProperty

        ' Each field's choice is saved even when that field is disabled, so its selection is still
        ' there the next time the dialog opens.
        p.mEnrafGPUExtendCommandUD1Enable = xExtendFieldEnable1.Checked
        p.mEnrafGPUExtendCommandUD2Enable = xExtendFieldEnable2.Checked
        p.mEnrafGPUExtendCommandUD3Enable = xExtendFieldEnable3.Checked

        p.mEnrafGPUExtendCommandUD1 = CStr(DalnoLix.ShareModule.ComboBoxHelper.getValue(xExtendField1))
        p.mEnrafGPUExtendCommandUD2 = CStr(DalnoLix.ShareModule.ComboBoxHelper.getValue(xExtendField2))
        p.mEnrafGPUExtendCommandUD3 = CStr(DalnoLix.ShareModule.ComboBoxHelper.getValue(xExtendField3))

    End Sub
End Class
