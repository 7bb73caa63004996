''' <summary>
''' 罐监控配置向导: the panel docked on the left of the host while the system is not yet configured
''' (FMTMMain.mergeMDI). It lists, in the order they are bound, the commands of the setup steps
''' (operators, departments, tanks, products, tank groups, communication, gauges); each button runs
''' its command, so the step opens as from the ribbon.
''' </summary>
Public Class UCConfigHelp
    Inherits UserControl

    Private ReadOnly _Steps As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown,
                                                         .WrapContents = False, .AutoScroll = True}
    Private ReadOnly _Commands As New List(Of DevComponents.DotNetBar.Command)

    Public Sub New()
        Me.Controls.Add(_Steps)
    End Sub

    Public Function getCommand(pCommandName As String) As SuccessFailResult(Of DevComponents.DotNetBar.Command)
        Dim lCommand = _Commands.Find(Function(p) String.Compare(p.Name, pCommandName, True) = 0)
        If lCommand Is Nothing Then Return SuccessFailResult(Of DevComponents.DotNetBar.Command).mDoNothingResult
        Return SuccessFailResult(Of DevComponents.DotNetBar.Command).createSuccessResult(lCommand)
    End Function

    ''' <summary>
    ''' Adds the step of pCommand (once a command): a button with the command's text that executes it.
    ''' </summary>
    Public Function bindingCommand(pCommand As DevComponents.DotNetBar.Command) As SuccessFailResult
        If pCommand Is Nothing OrElse _Commands.Contains(pCommand) Then Return SuccessFailResult.mDoNothingResult
        _Commands.Add(pCommand)
        Dim lButton As New Button With {.Text = String.Format("{0}. {1}", _Commands.Count, If(String.IsNullOrEmpty(pCommand.Text), pCommand.Name, pCommand.Text)),
                                        .Name = pCommand.Name, .AutoSize = True, .Enabled = pCommand.Enabled}
        AddHandler lButton.Click, Sub(sender, e) pCommand.Execute()
        _Steps.Controls.Add(lButton)
        Return SuccessFailResult.mSuccessResult
    End Function
End Class
