' Connects a single input control, or a pair of radio buttons, to keyboard handling and change
' reporting for a FormDeck owner. Box picks a Box* method by the control's runtime type, and the
' WithEvents field that method fills is what attaches the control's events to the handlers below.
' Enter sets myRun and Validating clears it; while it is set, edits set myChange and are forwarded
' through raiseValueChange to parentFormDeck, so for most controls changes made outside a focus
' session go unreported. The Enter key is turned into a Tab, and a text box is normalised on
' Validating according to the VariantType given through varType_Renamed, which should be set
' before the text box is boxed.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Public Class ControlDeck

    ''' <summary>
    ''' Chooses how myText is rewritten on Validating and whether an empty Short box is seeded with
    ''' "0"; Class_Initialize_Renamed starts it as String.
    ''' </summary>
    Dim myVarType As VariantType
    ''' <summary>
    ''' Assigning a control to a WithEvents field attaches it to the matching Handles methods below;
    ''' assigning another control moves those handlers to it.
    ''' </summary>
    WithEvents myText As TextBox
    WithEvents myCombo As ComboBox
    WithEvents myList As ListBox
    WithEvents myDT1 As DateTimePicker
    WithEvents myDTNet As DateTimePicker
    WithEvents myCheckBox As CheckBox
    WithEvents myOptionBox As RadioButton
    WithEvents myOptionBox2 As RadioButton
    WithEvents myUpDown As NumericUpDown
    Dim myForm As Form
    Dim myFormDeck As FormDeck
    ''' <summary>
    ''' myRun is true from a control's Enter until its Validating and gates most reports; myChange
    ''' records an edit in that span. All held controls share both flags.
    ''' </summary>
    Dim myChange, myRun As Boolean

    ''' <summary>
    ''' Receives every change report; while it is unset, raiseValueChange does nothing.
    ''' </summary>
    WriteOnly Property parentFormDeck() As FormDeck
        Set(ByVal value As FormDeck)
            myFormDeck = value
        End Set
    End Property
    ''' <summary>
    ''' Read by BoxTextBox and myText_Validating, so assign it before boxing a text box.
    ''' </summary>
    WriteOnly Property varType_Renamed() As VariantType
        Set(ByVal eVbType As VariantType)
            myVarType = eVbType
        End Set
    End Property

    ''' <summary>
    ''' Only a Form is kept; any other object is ignored without error.
    ''' </summary>
    Sub BoxForm(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        If TypeOf x1 Is Form Then
            myForm = x1
        End If
    End Sub
    Sub BoxUpDown(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        myUpDown = x1
    End Sub

    Sub BoxListBox(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        myList = x1
    End Sub

    Sub BoxComboBox(ByVal x1 As Control)
        myCombo = x1
    End Sub

    Sub BoxTextBox(ByVal x1 As Control)
        If x1 Is Nothing Then Exit Sub
        myText = x1
        ' With the Short type an empty box becomes "0" so it starts numeric; under the default
        ' String type nothing is seeded.
        If myVarType = VariantType.Short And Len(myText.Text) = 0 Then
            myText.Text = "0"
        End If
    End Sub

    Sub BoxDTPicker(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        myDT1 = x1
        myDT1.Value = Now()
    End Sub

    Sub BoxNetDTPicker(ByVal x1 As Object)
        myDTNet = x1
        ' The picker starts at the current date and time; the ValueChanged this causes is
        ' forwarded only if myRun is already set.
        myDTNet.Value = Now()
    End Sub

    Sub BoxCheckBox(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        myCheckBox = x1
    End Sub
    Sub BoxOptionBox(ByVal x1 As Object, Optional ByRef x2 As Object = Nothing)
        If x1 Is Nothing Then Exit Sub
        myOptionBox = x1
        ' x2 may be Nothing; when given, the second button shares myRun and myChange with the
        ' first.
        myOptionBox2 = x2
    End Sub

    Sub BoxRichTextBox(ByVal x1 As Object)
        If x1 Is Nothing Then Exit Sub
        Dim myNewRTB As Object
        myNewRTB = x1
    End Sub

    ''' <summary>
    ''' Nothing and unmatched types, including a Form, fall through with no action; x2 is used only
    ''' in the RadioButton branch.
    ''' </summary>
    Function Box(ByVal x1 As Object, Optional ByRef x2 As Object = Nothing) As Boolean
        If x1 Is Nothing Then
        ElseIf TypeOf x1 Is TextBox Then
            BoxTextBox(x1)
        ElseIf TypeOf x1 Is ComboBox Then
            BoxComboBox(x1)
        ElseIf TypeOf x1 Is ListBox Then
            BoxListBox(x1)
        ElseIf TypeOf x1 Is DateTimePicker Then
            BoxNetDTPicker(x1)
        ElseIf TypeOf x1 Is DateTimePicker Then
            BoxNetDTPicker(x1)
        ElseIf TypeOf x1 Is CheckBox Then
            BoxCheckBox(x1)
        ElseIf TypeOf x1 Is RadioButton Then
            BoxOptionBox(x1, x2)
        ElseIf TypeOf x1 Is NumericUpDown Then
            BoxUpDown(x1)
        End If
    End Function
    ''' <summary>
    ''' Starting as String means text is only trimmed until varType_Renamed says otherwise, and both
    ''' flags start false so nothing is reported before the first Enter.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        myVarType = VariantType.String
        myChange = False
        myRun = False
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub myCheckBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myCheckBox.Enter
        myRun = True
    End Sub
    Private Sub myCheckBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles myCheckBox.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData \ &H10000 moves the modifier bits down: Ctrl+A is &H20041, giving 2 (Shift 1,
        ' Ctrl 2, Alt 4).
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With myCheckBox
            If myRun Then
                ' Enter is turned into a Tab keystroke so it moves focus to the next control.
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                ElseIf StrComp(Chr(KeyCode), "a", vbTextCompare) = 0 Then
                    myCheckBox.CheckState = IIf(myCheckBox.CheckState = System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)
                End If
            End If
        End With
    End Sub
    Private Sub myCheckBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles myCheckBox.KeyPress
        ' Enter arrives here as char 13 after KeyDown has already queued the Tab; swapping it for
        ' Chr(0) and setting Handled stops the control from receiving it. This runs whether or not
        ' myRun is set.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub myCheckBox_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles myCheckBox.MouseUp
        ' MouseButtons.Left is &H100000, so left gives 1, right 2 and middle 4; X and Y are
        ' converted from pixels to twips.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        With myCheckBox
            If myRun Then
                ' Every click during a focus session is reported, whether or not the check state
                ' actually changed.
                myChange = True
                raiseValueChange(myCheckBox)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Every report passes through here, with the changed control as sender.
    ''' </summary>
    Private Sub raiseValueChange(ByVal sender As Object)
        If Not myFormDeck Is Nothing Then
            myFormDeck.raiseValueChange(sender)
        End If
    End Sub
    Private Sub myCheckBox_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myCheckBox.Validating
        ' Cancel is written back unchanged, so leaving is never blocked; only the flags are reset,
        ' which stops later changes from code being reported.
        Dim Cancel As Boolean = eventArgs.Cancel
        With myCheckBox
            myRun = False
            myChange = False
        End With
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub myCombo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myCombo.Enter
        With myCombo
            ' A DropDownList has no editable text, so select-all is done only for editable styles,
            ' letting typing replace the whole value.
            If .DropDownStyle <> ComboBoxStyle.DropDownList Then
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
            End If
            myRun = True
        End With
    End Sub
    Private Sub myCombo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myCombo.TextChanged
        ' Not applies to the comparison before And. DropDownList changes are left to
        ' SelectedIndexChanged, so a pick from the list is reported once rather than twice.
        If Not myCombo.DropDownStyle = ComboBoxStyle.DropDownList And myRun Then
            myChange = True
            raiseValueChange(myCombo)
        End If
        myCombo.FindStringExact(myCombo.Text)
    End Sub
    Private Sub myCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myCombo.SelectedIndexChanged
        If myRun Then
            myChange = True
            raiseValueChange(myCombo)
        End If
    End Sub
    Private Sub myCombo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles myCombo.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With myCombo
            If myRun Then
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                End If
            End If
        End With
    End Sub


    Private Sub myCombo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myCombo.Validating
        ' Leaving the combo ends its session; later changes from code are not reported.
        myRun = False
        myChange = False
    End Sub

    Private Sub myList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myList.SelectedIndexChanged
        If myRun Then
            myChange = True
            raiseValueChange(myList)
        End If
    End Sub
    Private Sub myList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myList.Enter
        With myList
            myRun = True
        End With
    End Sub
    ''' <summary>
    ''' Reports under the same myRun gate as SelectedIndexChanged; Item is passed by reference.
    ''' </summary>
    Private Sub myList_ItemCheck(ByRef Item As Short)
        If myRun Then
            myChange = True
            raiseValueChange(myList)
        End If
    End Sub
    Private Sub myList_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myList.Validating
        myRun = False
        myChange = False
    End Sub
    Private Sub myOptionBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myOptionBox.Enter
        myRun = True
    End Sub
    Private Sub myOptionBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles myOptionBox.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With myOptionBox
            If myRun Then
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                ElseIf StrComp(Chr(KeyCode), "a", vbTextCompare) = 0 Then
                    ' Pressing A on a checked button clears it, something a mouse click on a radio
                    ' button does not do.
                    Dim leftChecked As Boolean = myOptionBox.Checked
                    myOptionBox.Checked = Not leftChecked
                End If
            End If
        End With
    End Sub
    Private Sub myOptionBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles myOptionBox.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub myOptionBox_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles myOptionBox.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        With myOptionBox
            If myRun Then
                ' A click is reported even when the button was already checked.
                myChange = True
                raiseValueChange(myOptionBox)
            End If
        End With
    End Sub
    Private Sub myOptionBox_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myOptionBox.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        With myOptionBox
            ' Cancel is passed back unchanged; only the shared flags are reset.
            myRun = False
            myChange = False
        End With
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub myOptionBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myOptionBox2.Enter
        ' The second button runs the same handlers as the first and shares its flags.
        myRun = True
    End Sub
    Private Sub myOptionBox2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles myOptionBox2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With myOptionBox2
            If myRun Then
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                ElseIf StrComp(Chr(KeyCode), "a", vbTextCompare) = 0 Then
                    Dim leftChecked As Boolean = myOptionBox2.Checked
                    myOptionBox2.Checked = Not leftChecked
                End If
            End If
        End With
    End Sub
    Private Sub myOptionBox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles myOptionBox2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub myOptionBox2_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles myOptionBox2.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        With myOptionBox2
            If myRun Then
                myChange = True
                raiseValueChange(myOptionBox2)
            End If
        End With
    End Sub
    Private Sub myOptionBox2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myOptionBox2.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        With myOptionBox2
            myRun = False
            myChange = False
        End With
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub myText_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myText.Enter
        With myText
            ' Selecting all on entry lets typing replace the value at once.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
        myRun = True
    End Sub
    Private Sub myText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myText.TextChanged
        ' While focused, each keystroke that changes the text sends a report.
        If myRun Then
            myChange = True
            raiseValueChange(myText)
        End If
    End Sub
    Private Sub myText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles myText.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With myText
            If myRun Then
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                End If
            End If
        End With
    End Sub
    Private Sub myText_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles myText.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub myText_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles myText.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Any runtime error in the rewrite or in a report jumps to flion.
        On Error GoTo flion
        ' myRun is cleared first, so the .Text assignments below fire TextChanged without a
        ' report; the old/new comparison reports the rewrite once instead.
        myRun = False
        With myText
            Dim oldVal, newval As String
            oldVal = .Text
            If IsIntNum(myVarType) Then
                ' Val reads the leading number and ignores the rest: "12abc" becomes "12" and
                ' "abc" becomes "0"; it returns Double, so "7.9" stays "7.9" even for an integer
                ' type.
                .Text = Val(.Text)
            ElseIf IsFloatNum(myVarType) Then
                .Text = Val(.Text)
            ElseIf IsMoneyNum(myVarType) AndAlso IsNumeric(.Text) Then
                ' Numeric Decimal text gets two decimals, e.g. "12.5" becomes "12.50"; non-numeric
                ' Decimal text goes to the Val branch below, so "x" becomes "0".
                .Text = moneyChanger(.Text)
            ElseIf IsMoneyNum(myVarType) Then
                .Text = Val(.Text)
            ElseIf IsStr(myVarType) Then
                ' Other types, Date for example, match no branch and keep their text.
                .Text = Trim(.Text)
            End If
            ' A pending edit is reported here, and again below if the rewrite changed the text:
            ' typing "12.5" in a Decimal box gives one report here and another when it becomes
            ' "12.50".
            If myChange Then raiseValueChange(myText)
            myChange = False
            newval = .Text
            If oldVal <> newval Then
                raiseValueChange(myText)
            End If
        End With
        GoTo flionExitSub
flion:
        ' After the message, Cancel = True keeps focus in the text box so the value can be
        ' corrected.
        MsgBox("输入内容有非法数据或为空.请检查以后重试", , "error")
        Cancel = True
flionExitSub:
        eventArgs.Cancel = Cancel
    End Sub
    Private Function IsStr(ByVal eVbType As VariantType) As Boolean
        IsStr = eVbType = VariantType.String
    End Function
    Private Function IsNum(ByVal eVbType As VariantType) As Boolean
        ' Boolean counts as numeric here, along with the Decimal, Double, Short, Integer and
        ' Single types.
        IsNum = eVbType = VariantType.Boolean Or _
         eVbType = VariantType.Decimal Or _
         eVbType = VariantType.Decimal Or _
         eVbType = VariantType.Double Or _
         eVbType = VariantType.Short Or _
         eVbType = VariantType.Integer Or _
         eVbType = VariantType.Single
    End Function
    Private Function IsIntNum(ByVal eVbType As VariantType) As Boolean
        ' Byte, Short and Integer only; a Long-typed box falls through to no numeric branch.
        IsIntNum = eVbType = VariantType.Short Or eVbType = VariantType.Integer Or _
           eVbType = VariantType.Byte
    End Function
    Private Function IsFloatNum(ByVal eVbType As VariantType) As Boolean
        IsFloatNum = eVbType = VariantType.Double Or eVbType = VariantType.Single
    End Function
    ''' <summary>
    ''' A number as money text, with two decimals.
    ''' </summary>
    Private Function moneyChanger(ByVal pText As String) As String
        ' CDec raises on non-numeric text, which the caller excludes with IsNumeric first.
        Return Format(CDec(pText), "0.00")
    End Function
    Private Function IsMoneyNum(ByVal eVbType As VariantType) As Boolean
        IsMoneyNum = eVbType = VariantType.Decimal
    End Function

    '----UpDown 
    Private Sub myUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myUpDown.ValueChanged
        ' No myRun gate applies here, so every value change is reported, including values set from
        ' code.
        myChange = True
        raiseValueChange(myUpDown)
    End Sub
    '----DTNet 
    Private Sub myDTNet_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myDTNet.Enter
        myRun = True
    End Sub
    Private Sub myDTNet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles myDTNet.KeyDown

        With myDTNet
            If myRun Then
                ' Enter becomes Tab, as with the other controls.
                If e.KeyCode = Keys.Enter Then
                    SendKeys.Send("{tab}")
                End If
            End If
        End With
    End Sub
    Private Sub myDTNet_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myDTNet.ValueChanged
        ' Reported only during a focus session, so the value set in BoxNetDTPicker is not
        ' forwarded.
        If myRun Then
            myChange = True
            raiseValueChange(myDTNet)
        End If
    End Sub
    Private Sub myDTNet_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles myDTNet.Validating
        ' Leaving the picker ends its session.
        myRun = False
        myChange = False
    End Sub

End Class
