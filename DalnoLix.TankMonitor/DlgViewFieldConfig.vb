' Lets the user choose which columns of a DataGridView are shown, through a checked list whose
' items pair each column's header text with its column index. The caller must pass the grid and
' its default visible indices to setDataGridView before the dialog loads, because the Load handler
' builds the list only from that grid. On OK the checked items become a list and a comma-joined
' string, which the caller reads through mShowField and mShowFieldString after an OK result. The
' reset button restores the checks to the default indices.
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class DlgViewFieldConfig
    Private _dataGridView As DataGridView
    ''' <summary>
    ''' Column indices that the reset button checks again; Nothing or an empty list leaves every
    ''' item unchecked after a reset.
    ''' </summary>
    Private _defaultVisiableColumn As List(Of Integer)

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' 设置要配置的datagridview
    ''' </summary>
    ''' <param name="pDGV"></param>
    ''' <remarks></remarks>
    Public Sub setDataGridView(pDGV As DataGridView, pDefaultVisiableColumn As List(Of Integer))
        ' Stored for the Load handler, so calling this after the form has loaded leaves the list
        ' as it was.
        _dataGridView = pDGV
        _defaultVisiableColumn = pDefaultVisiableColumn
    End Sub
    Private _ShowField As List(Of String)
    ''' <summary>
    ''' 用户设置查看的字段
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mShowField As List(Of String)
        Get
            Return _ShowField
        End Get
    End Property
    Public mShowFieldString As String
    ''' <summary>
    ''' 确定配置
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Rebuilt on each click from the checked items in list order, e.g. items holding 0, 3 and
        ' 12 give the string "0,3,12", 6 characters long.
        _ShowField = New List(Of String)

        For Each selIndex As Integer In xField.CheckedIndices
            _ShowField.Add(CStr(CType(xField.Items(selIndex), Lorvinix.ShareModule.ValueObject(Of Integer)).mValue))
        Next
        mShowFieldString = String.Join(",", _ShowField.ToArray)
        ' Over 200 characters the DialogResult stays unset, so the dialog stays open and the user
        ' can uncheck fields.
        If mShowFieldString.Length > 200 Then
            MsgBox("设置的字段总量超过最大数。无法继续设置",, MyHub.mBase.appTitle)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' 初始化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DlgViewFieldConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        '初始化列表
        If Not _dataGridView Is Nothing Then
            For Each col As DataGridViewColumn In _dataGridView.Columns
                ' A column is listed when its DataPropertyName is empty or differs from its header
                ' text, so a bound column whose header equals its property name is left out; each
                ' item starts checked if the column is visible now.
                If col.DataPropertyName <> col.HeaderText OrElse String.IsNullOrEmpty(col.DataPropertyName) Then
                    xField.Items.Add(New Lorvinix.ShareModule.ValueObject(Of Integer)(col.HeaderText, col.Index), col.Visible)
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' 恢复默认
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xDefault_Click(sender As Object, e As EventArgs) Handles xDefault.Click
        ' Any answer except No goes on with the reset.
        If MsgBox("确定要重置为默认状态?", MsgBoxStyle.YesNo, My.Settings.projectName) <> MsgBoxResult.No Then
            '清除所有选定的项目
            For Each idx As Integer In xField.CheckedIndices
                xField.SetItemChecked(idx, False)
            Next
            If Not _defaultVisiableColumn Is Nothing AndAlso _defaultVisiableColumn.Count <> 0 Then
                '重新选定默认的项目
                For idx As Integer = 0 To xField.Items.Count - 1
                    Dim itemOV As Lorvinix.ShareModule.ValueObject(Of Integer) = TryCast(xField.Items(idx), Lorvinix.ShareModule.ValueObject(Of Integer))
                    If Not itemOV Is Nothing Then
                        If _defaultVisiableColumn.Contains(itemOV.mValue) Then
                            xField.SetItemChecked(idx, True)
                        End If
                    End If
                Next

            End If
        End If


    End Sub
End Class
