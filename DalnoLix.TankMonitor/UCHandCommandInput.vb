''' <summary>
''' A user control for typing a gauge command by hand, with a list of preset command codes that fill
''' in the text box. The trimmed text box content is exposed through mInputCommand. On Load, outside
''' design mode, the list is filled and mLoaded is set. Picking an item copies its code into the
''' text box, moves the caret to the end and focuses the box, so a value can be appended to codes
''' such as "PR=". Edits raise changed, and key-ups from the list or the text box are both forwarded
''' as ekeyUp.
''' </summary>
Public Class UCHandCommandInput
    Implements DalnoLix.Entity.ICanReadControl(Of Object)


    ''' <summary>
    ''' Raised with the user control as sender, not the inner list or text box that received the
    ''' key.
    ''' </summary>
    Public Event ekeyUp As KeyEventHandler

    Private Sub xCommand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCommandList.SelectedIndexChanged
        If Me.xCommandList.SelectedItem IsNot Nothing Then
            ' Copies the code (theValue), not the display text, e.g. picking the "RL=" entry puts
            ' "RL=" into the box.
            Me.xCommand.Text = DirectCast(Me.xCommandList.SelectedItem, Lorvinix.ShareModule.ValueObject).theValue
            Me.xCommand.Select(Me.xCommand.Text.Length, 0)
            Me.xCommand.Focus()
        End If
        ' Raised even when the selection becomes empty and the text box is left unchanged.
        RaiseEvent changed(sender, e)
        checkControl(sender, True)
    End Sub


    Public Property mInputCommand() As String
        Get
            ' The getter trims but the setter stores the value as given, so setting " BB " reads
            ' back as "BB".
            Return xCommand.Text.Trim
        End Get
        Set(ByVal value As String)
            xCommand.Text = value
        End Set
    End Property

    Public Event changed As EventHandler

    ''' <summary>
    ''' Called after every edit; its body is empty.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements DalnoLix.Entity.ICanReadControl(Of Object).checkControl

    End Sub


    ''' <summary>
    ''' The try body only returns True, so the control reports ready without checking the input.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements DalnoLix.Entity.ICanReadControl(Of Object).checkReady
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

    ''' <summary>
    ''' Items.Add appends, so each call adds another full set of entries; Load calls this once.
    ''' </summary>
    Public Sub loadData() Implements DalnoLix.Entity.ICanReadControl(Of Object).loadData

        ' Set before the items are added, so the list shows each ValueObject's text and keeps its
        ' code as the value.
        Me.xCommandList.DisplayMember = "text"
        Me.xCommandList.ValueMember = "theValue"

        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("3A:获取仪表状态", "3A"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("AR:接受参考液位并重启", "AR"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("BB:读取液位", "BB"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("BC:读取温度", "BC"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("CA:提起浮子,直到罐顶", "CA"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("EX:退出保护级别", "EX"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("P1:罐底压力", "P1"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("P2:罐中压力", "P2"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("P3:气相压力", "P3"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("PR=标定值:雷达液位标定如+123.4567", "PR="))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("RL=标定值:伺服液位标定如+123.4567", "RL="))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("TG:重复性测试", "TG"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("UN:解除锁定状态", "UN"))
        xCommandList.Items.Add(New Lorvinix.ShareModule.ValueObject("W2=ENRAF2:进入保护级别", "W2=ENRAF2"))

        ' Set only after the list is filled.
        mLoaded = True
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements DalnoLix.Entity.ICanReadControl(Of Object).saveData

    End Sub

    Private Sub HandCommandInput_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skipped in the designer, so the list is not filled at design time.
        If Me.DesignMode Then Return
        Me.loadData()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles the list's Leave event and upper-cases the list's own text;
    ''' the command text box is not changed.
    ''' </summary>
    Private Sub xCommand_Leave(sender As Object, e As EventArgs) Handles xCommandList.Leave
        Me.xCommandList.Text = Me.xCommandList.Text.ToUpper
    End Sub


    Private Sub xCommand_TextChanged(sender As Object, e As EventArgs) Handles xCommand.TextChanged
        ' Fires on every text change, including those made by selecting a list item or by setting
        ' mInputCommand.
        RaiseEvent changed(sender, e)
        checkControl(sender, True)
    End Sub

    Private _Loaded As Boolean
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property

    Private Sub xCommand_KeyUp(sender As Object, e As KeyEventArgs) Handles xCommandList.KeyUp
        RaiseEvent ekeyUp(Me, e)
    End Sub

    Private Sub xCommand_KeyUp_1(sender As Object, e As KeyEventArgs) Handles xCommand.KeyUp
        RaiseEvent ekeyUp(Me, e)
    End Sub

    Public Sub resetInput()
        ' Clears only the text box; the list selection stays.
        Me.xCommand.Clear()
    End Sub

    Public Sub setFocus()
        ' Places the caret after the existing text, the same way a list selection does, so typing
        ' continues the command.
        Me.xCommand.Select(Me.xCommand.Text.Length, 0)
        Me.xCommand.Focus()
    End Sub

End Class
