' Dialog that exports the visible contents of a DataGridView, assigned through mDataGridView, to a
' spreadsheet file through MyExcel.ToExcel. On load it proposes a path in My Documents, and
' xSavePath can replace it through a save dialog. xFieldConfig fills _ArrayColShow with the
' visible headers and hands that same list to FrmColShowSelect, which removes the checked ones, so
' the list ends up holding the headers to leave out. On OK, getNewTable copies the grid into an
' all-string DataTable, drops those headers and passes it to the exporter.
Imports Lorvinix.ExcelModel

Public Class DlgDataGridExport

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be assigned before OK or field config is clicked, since both read its columns without a
    ''' null check.
    ''' </summary>
    Private _DataGridView As DataGridView
    Public Property mDataGridView() As DataGridView
        Get
            Return _DataGridView
        End Get
        Set(ByVal value As DataGridView)
            _DataGridView = value
        End Set
    End Property


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If txtPath.Text = "" Then
            MsgBox("请您选择要导出的路径.", MsgBoxStyle.OkOnly, Application.ProductName)
            Return
        End If

        lblMsg.Text = "数据导出中......."

        ' Nothing comes back only when the grid has no columns; a grid with columns but no rows
        ' still exports an empty table.
        Dim dtNew As DataTable = getNewTable()

        If dtNew Is Nothing Then
            MsgBox("表中无数据")
            Return
        End If

        Dim result As Boolean
        ' The dialog closes with OK only on success; on failure it stays open so the user can
        ' retry.
        result = Lorvinix.ExcelModel.MyExcel.ToExcel(dtNew, Me, txtPath.Text.Trim())

        If result Then
            lblMsg.Text = "数据导出成功"
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            lblMsg.Text = "数据导出失败."
        End If

    End Sub

    Private Function getNewTable() As DataTable
        Dim dt As DataTable = Nothing

        If _DataGridView.Columns.Count > 0 Then
            dt = New DataTable()
        Else
            Return dt
        End If

        '建立列
        Dim colName As String

        Dim newrow As DataRow
        For i As Integer = 0 To _DataGridView.Columns.Count - 1
            If _DataGridView.Columns(i).Visible = True Then
                colName = _DataGridView.Columns(i).HeaderText
                Dim dc As New DataColumn()
                ' Columns are keyed by header text, so two visible columns with the same header
                ' make Columns.Add throw DuplicateNameException.
                dc.ColumnName = colName
                dc.DataType = Type.GetType("System.String")
                dt.Columns.Add(dc)
            End If
        Next
        For j As Integer = 0 To _DataGridView.Rows.Count - 1
            ''每一行
            newrow = dt.NewRow()
            For k As Integer = 0 To _DataGridView.Columns.Count - 1
                If _DataGridView.Columns(k).Visible = True Then
                    colName = _DataGridView.Columns(k).HeaderText
                    ' Null cells stay unset and become DBNull; other values are stored as their
                    ' ToString text.
                    If _DataGridView.Item(k, j).Value IsNot Nothing Then
                        newrow(colName) = _DataGridView.Item(k, j).Value.ToString()
                    End If
                End If
            Next
            dt.Rows.Add(newrow)
        Next
        ' The list starts empty, so unless field config was confirmed every visible column is
        ' exported.
        If _ArrayColShow IsNot Nothing Then
            Dim _colName As String
            For m As Integer = 0 To _ArrayColShow.Count - 1
                _colName = _ArrayColShow(m).ToString
                dt.Columns.Remove(_colName)
            Next

        End If
        Return dt

    End Function

    Private _ArrayColShow As New ArrayList()
    Private Sub xFieldConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xFieldConfig.Click
        If _DataGridView.Columns.Count > 0 Then
            ' The old list is kept so a cancelled selection restores it.
            Dim oldCols As ArrayList = _ArrayColShow
            _ArrayColShow = New ArrayList()
            Dim dlgColSelect As FrmColShowSelect = New FrmColShowSelect()
            For Each clnHead As DataGridViewColumn In _DataGridView.Columns
                If clnHead.Visible Then
                    _ArrayColShow.Add(clnHead.HeaderText)
                End If

            Next
            dlgColSelect.arrCols = _ArrayColShow
            If dlgColSelect.ShowDialog() <> DialogResult.OK Then
                _ArrayColShow = oldCols
            End If
        End If
    End Sub

    Private Sub xSavePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xSavePath.Click
        If txtPath.Text.Length > 0 Then
            SaveFileDialog1.FileName = txtPath.Text
        End If
        If Not (Me.SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Return
        End If
        txtPath.Text = Me.SaveFileDialog1.FileName
    End Sub

    Private Sub DlgDataGridExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file name is the current long date plus .xls, so its exact text follows the current
        ' culture.
        Me.txtPath.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & System.DateTime.Now.ToLongDateString & ".xls"
    End Sub

End Class
