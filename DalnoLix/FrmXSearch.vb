' A pop-up list for searching a ComboBox. After Box sets the combo, preLoad fills List1 with every
' item whose display text contains the combo's current text. The list is sized to cover the form.
' Choosing an entry copies its text back into the combo and hides the form.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class FrmXSearch


    Public ReadOnly Property ListCount() As Integer
        Get
            ListCount = myCount
        End Get
    End Property

    Public Function Box(ByVal x1 As ComboBox) As Boolean
        If x1 Is Nothing Then Exit Function
        If TypeOf x1 Is ComboBox Then
            myCombo = x1
        End If
    End Function

    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Declare Function BringWindowToTop Lib "user32" _
            (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' Errors are skipped step by step, so a missing combo leaves a partly built list and the
    ''' function still returns True.
    ''' </summary>
    Public Function preLoad() As Boolean
        On Error Resume Next
        Dim i As Integer
        Dim s1 As String
        Dim sContent As String
        Dim lngTimes As Integer
        sContent = myCombo.Text
        List1.Items.Clear()

        ' Walks the items from last to first, so matches appear in reverse combo order. Each
        ' entry's item data keeps its original combo index.
        For lngTimes = myCombo.Items.Count - 1 To 0 Step -1
            s1 = myCombo.GetItemText(myCombo.Items(lngTimes))
            ' The match is case-insensitive. An empty search text matches every item, because
            ' InStr finds an empty string at the start position.
            If InStr(1, s1, sContent, CompareMethod.Text) > 0 Then
                i = List1.Items.Add(s1)
                SetItemData(List1, i, lngTimes)
            End If
        Next

        List1.Left = 0
        List1.Top = 0
        List1.Width = Me.Width
        List1.Height = Me.Height

        preLoad = True
    End Function

    Private Structure TPRect
        Public Left_Renamed As Integer
        Public top_Renamed As Integer
        Public Right_Renamed As Integer
        Public Bottom_Renamed As Integer
    End Structure

    Private myCombo As ComboBox
    Private myCount As Integer

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        Form_Initialize_Renamed()
    End Sub

    Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick

        With List1
            If .SelectedIndex >= 0 Then
                myCombo.Text = .GetItemText(.Items(.SelectedIndex))
            End If
        End With
        Me.Hide()
    End Sub

    Private Sub List1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles List1.KeyPress
        ' The key codes compared below equal the ASCII codes for Enter (13), Space (32) and Escape
        ' (27).
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = Keys.Return Or KeyAscii = Keys.Space Then

            With List1

                If .SelectedIndex >= 0 Then
                    myCombo.Text = .GetItemText(.Items(.SelectedIndex))
                End If
            End With

            Me.Hide()

        ElseIf KeyAscii = Keys.Escape Then
            Me.Hide()
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

End Class
