' A command-entry control made of a preset list and a free-text box. Choosing a preset copies its
' code into the text box, and mInputCommand exposes the trimmed text. Key-ups from both parts, and
' changes in the list, are raised again as ekeyUp and eChanged. The host uses these events to
' re-enable its send button and to send when Enter is pressed.
Imports System.Windows.Forms
Public Class UCHandCommandInput
    Implements GaugeDebug.IFormPart

    Public Event ekeyUp As KeyEventHandler
    Private Sub xCommand_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCommandList.SelectedIndexChanged
        If Me.xCommandList.SelectedItem Is Nothing = False Then
            ' The caret goes to the end of the text, so for presets such as "PR=" the user types
            ' the calibration value right after the "=".
            Me.xCommand.Text = CType(Me.xCommandList.SelectedItem, ValueObject).theValue
            xCommand.Select(xCommand.Text.Length, 0)
            xCommand.Focus()
        End If
        ' eChanged is raised even when the selection is cleared, so the host re-checks its
        ' controls.
        RaiseEvent eChanged(sender, e)
        checkControl(sender, True)
    End Sub
    ''' <summary>
    ''' Trim makes whitespace-only input read as empty, which the host treats as no command.
    ''' </summary>
    Public Property mInputCommand() As String
        Get
            Return Me.xCommand.Text.Trim
        End Get
        Set(ByVal value As String)
            Me.xCommand.Text = value
        End Set
    End Property
    Public Event eChanged As System.EventHandler Implements IFormPart.eChanged
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPart.checkControl


    End Sub
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean Implements IFormPart.checkReady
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
    Public Sub loadData() Implements IFormPart.loadData
        ' Each ValueObject shows its text in the list, and its theValue is the code copied into
        ' the text box.
        xCommandList.DisplayMember = "text"
        xCommandList.ValueMember = "theValue"
        xCommandList.Items.Add(New ValueObject("获取仪表状态3A", "3A"))

        xCommandList.Items.Add(New ValueObject("读取液位", "BB"))
        xCommandList.Items.Add(New ValueObject("读取温度", "BC"))

        xCommandList.Items.Add(New ValueObject("P1", "P1"))
        xCommandList.Items.Add(New ValueObject("P2", "P2"))
        xCommandList.Items.Add(New ValueObject("P3", "P3"))
        xCommandList.Items.Add(New ValueObject("获取错误码EE.0.1", "EE.0.1"))

        xCommandList.Items.Add(New ValueObject("重复性测试TG", "TG"))

        xCommandList.Items.Add(New ValueObject("解除UN", "UN"))
        xCommandList.Items.Add(New ValueObject("进入保护级别W2=ENRAF2", "W2=ENRAF2"))
        xCommandList.Items.Add(New ValueObject("提起浮子,直到罐顶CA", "CA"))
        ' Codes ending in "=" are incomplete; the user must append a value before sending.
        xCommandList.Items.Add(New ValueObject("雷达液位标定PR=+标定值", "PR="))
        xCommandList.Items.Add(New ValueObject("伺服液位标定RL=标定值如(+123.4567)", "RL="))
        xCommandList.Items.Add(New ValueObject("接受参考液位并重启AR", "AR"))
        xCommandList.Items.Add(New ValueObject("退出保护级别EX", "EX"))

        mLoaded = True

    End Sub
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData

    End Sub

    Private Sub HandCommandInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Exit Sub
        loadData()
    End Sub

    ''' <summary>
    ''' Upper-cases whatever the user typed into the list when focus leaves it.
    ''' </summary>
    Private Sub xCommand_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCommandList.Leave
        xCommandList.Text = xCommandList.Text.ToUpper
    End Sub

    Private Sub xCommand_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xCommandList.TextChanged
        RaiseEvent eChanged(sender, e)
        checkControl(sender, True)
    End Sub
    Public Property mLoaded() As Boolean Implements IFormPart.mLoaded


    ''' <summary>
    ''' Both key-up handlers raise ekeyUp with this control as sender, so the host sees a single
    ''' source.
    ''' </summary>
    Private Sub xCommand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xCommandList.KeyUp
        RaiseEvent ekeyUp(Me, e)
    End Sub

    Private Sub xCommand_KeyUp_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xCommand.KeyUp
        RaiseEvent ekeyUp(Me, e)
    End Sub
End Class
