' Edits one operator record (MaxUser) in a dialog. The caller sets mUserData before showing the
' form. On load, loadselect fills the group and state lists from the database proxy and copies an
' existing record into the controls. CheckControl enables OK only when a group, an operator ID and
' a state are all present. On OK, btnOK_Click writes the controls back into the same MaxUser
' object and closes with DialogResult OK. A Detached row state marks a new user throughout.
Imports Lorvinix.Encrypt
Imports System.Data.Linq
Imports Lorvinix.ShareModel
Imports Lorvinix.DBProxy
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Public Class FrmOperatorsModify
    ''' <summary>
    ''' The record being edited. Load dereferences it, so it must be assigned through mUserData
    ''' before the form is shown.
    ''' </summary>
    Private m_rowdata As MaxUser
    Private m_change As Boolean

    Private Sub FrmOperatorsModify_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '加载控件初始数据
        loadselect()


        ' The extra info panel is shown only for records that already exist.
        If m_rowdata.mRowState = DataRowState.Detached Then
            xInfo.Visible = False
        Else
            xInfo.Visible = True
        End If

        ' Passing Me makes CheckControl disable OK and return. Any enabling fired by list changes
        ' during loadselect is undone, so OK waits for a user edit.
        CheckControl(Me, e)
    End Sub

    '不需要根据用户名称和密码来建立行
    Public Property mUserData() As MaxUser
        Get
            Return m_rowdata
        End Get
        Set(ByVal value As MaxUser)
            m_rowdata = value
        End Set
    End Property

    Private Sub CheckControl(sender As Object, e As System.EventArgs) Handles OperatorIDTextBox.TextChanged, OperatorPWDTextBox.TextChanged, RemarkTextBox.TextChanged, cmbstate.SelectedIndexChanged, xUserGroup.SelectedIndexChanged, xPhone.TextChanged
        btnOK.Enabled = False

        If Me.Equals(sender) Then
            Exit Sub
        End If


        Dim i As Integer

        If (xUserGroup.SelectedIndex >= 0 AndAlso Len(OperatorIDTextBox.Text) > 0) Then
            i = 1
        Else
            i = 0
        End If
        ' Boolean True converts to -1 in VB. For example, i=1 with a state selected gives 1 And -1
        ' = 1, which enables OK. No state gives 1 And 0 = 0.
        If ((i And (cmbstate.SelectedIndex >= 0)) > 0) Then
            btnOK.Enabled = True
        End If

    End Sub


    Private Function loadselect() As Boolean
        Dim m_comboadp As ClsLoadSelect(Of System.Windows.Forms.ComboBox)

        m_comboadp = New ClsLoadSelect(Of System.Windows.Forms.ComboBox)

        Dim cmbAdapterState As ComboBoxAdapter = New ComboBoxAdapter(cmbstate)

        Dim m_dbproxy As New DBLoadProxy

        m_dbproxy.loadDepartment(StatusEnum.g_eNatural, Me.xUserGroup)

        m_comboadp.LoadArcState(cmbstate)

        If xUserGroup.Items.Count > 0 Then
            xUserGroup.SelectedIndex = 0
        End If

        ' A new user gets an editable ID and starts in the g_eNatural state. An existing user's ID
        ' is locked.
        If m_rowdata.mRowState = DataRowState.Detached Then
            OperatorIDTextBox.Enabled = True

            cmbAdapterState.SearchByItemData3(StatusEnum.g_eNatural)


        Else
            OperatorIDTextBox.Enabled = False
            OperatorIDTextBox.Text = mUserData.OperatorID
            RemarkTextBox.Text = mUserData.remark
            cmbAdapterState = New ComboBoxAdapter(cmbstate)
            cmbAdapterState.SearchByItemData3(mUserData.State)
            '加载部门信息
            xPhone.Text = mUserData.fPhone
            ' FindStringExact matches the whole name and returns -1 when the stored group is absent. That
            ' clears the selection and keeps OK disabled.
            Me.xUserGroup.SelectedIndex = Me.xUserGroup.FindStringExact(mUserData.fUserGroup)
        End If

        Return True
    End Function

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        '将窗体内容更新到数据结构原文件中去
        Dim m As Department
        If xUserGroup.SelectedIndex < 0 Then
            MsgBox("请选择用户组。", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.OkOnly, mBase.appTitle)
            Exit Sub
        End If
        With Me.mUserData


            '首先是区分是新建还是修改
            If (mUserData.mRowState = DataRowState.Detached) Then
                .OperatorID = Me.OperatorIDTextBox.Text
                .fGID = Guid.NewGuid
                '密码必须要输入
                If OperatorPWDTextBox.Text.Length = 0 Then
                    MsgBox("新建用户必须输入密码!", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.OkOnly, mBase.appTitle)

                    Exit Sub
                End If
            End If

            ' Keeps the extension record keyed to the same GUID as the user.
            .mUserExtend.fGID = .fGID

            ' Exiting here keeps the dialog open before the form's values reach mUserData.
            If (.fGID = mBase.user.userGID) AndAlso (Me.cmbstate.SelectedValue <> StatusEnum.g_eNatural) Then
                '当前登陆的用户不允许被停用
                MsgBox("当前登陆用户不能停止使用!", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.OkOnly, mBase.appTitle)
                Exit Sub

            End If
            .fPhone = xPhone.Text
            If xUserGroup.SelectedIndex >= 0 Then
                m = xUserGroup.SelectedItem

                .fUserGroup = m.fDeptName
            End If
            .State = Me.cmbstate.SelectedValue
            .remark = RemarkTextBox.Text

            ' A blank password box leaves mNewPWD untouched for existing users.
            If (OperatorPWDTextBox.Text.Length > 0) Then
                .mNewPWD = Me.OperatorPWDTextBox.Text
            End If

            '更新状态
            '不需要显示更新状态，这个状态都是和类联动更新的

            '最后更新日志
            .fLastUser = mBase.user.userGID
            .fLastTime = Date.Now

            ' Setting DialogResult on a modal dialog closes it and returns OK to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        End With

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Cancel returns without copying anything. Fields already written by an earlier rejected OK
    ''' click stay on mUserData.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
