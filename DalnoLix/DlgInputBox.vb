''' <summary>
''' Text dialog in which the two properties read and write the text of two text boxes, and OK or
''' Cancel set DialogResult to match before closing; a caller fills mOldMessage and mNewMessage,
''' shows the dialog and reads mNewMessage when it returns OK.
''' </summary>
Public Class DlgInputBox
    Private Sub DlgInputBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Public Property mNewMessage() As String
        Get
            Return Me.txtNewMsg.Text
        End Get
        Set(ByVal Value As String)
            Me.txtNewMsg.Text = Value
        End Set
    End Property

    Public Property mOldMessage() As String
        Get
            Return Me.txtOldMsg.Text
        End Get
        Set(ByVal Value As String)
            Me.txtOldMsg.Text = Value
        End Set
    End Property
End Class
