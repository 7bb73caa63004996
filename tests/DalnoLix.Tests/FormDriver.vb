''' <summary>
''' Drives modal dialogs from the test: a timer on the test's thread ticks inside the dialog's
''' message loop, finds the open form of type T and hands it to the action, once per form shown.
''' </summary>
Public Class FormDriver(Of T As Form)
    Implements IDisposable

    Private WithEvents _Timer As New Timer With {.Interval = 100}
    Private ReadOnly _Action As Action(Of T, Integer)
    Private ReadOnly _Seen As New List(Of Form)
    Public mCount As Integer

    Public Sub New(pAction As Action(Of T, Integer))
        _Action = pAction
        _Timer.Start()
    End Sub

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        For Each lForm As Form In Application.OpenForms
            If TypeOf lForm Is T AndAlso lForm.Visible AndAlso Not _Seen.Contains(lForm) Then
                _Seen.Add(lForm)
                mCount += 1
                _Action(CType(lForm, T), mCount)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Stop()
        _Timer.Dispose()
    End Sub
End Class

Public Module FormHelper
    ''' <summary>Runs the message loop until pDone holds or pSeconds pass.</summary>
    Public Function waitFor(pDone As Func(Of Boolean), pSeconds As Integer) As Boolean
        Dim lWait = Stopwatch.StartNew
        Do Until pDone()
            If lWait.Elapsed.TotalSeconds > pSeconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' A control of the form by its name (the designer's fields are Friend to the framework).
    ''' </summary>
    Public Function ctl(Of C As Control)(pForm As Control, pName As String) As C
        Dim lFound As Control() = pForm.Controls.Find(pName, True)
        If lFound.Length = 0 Then Throw New ArgumentException("no control " & pName)
        Return CType(lFound(0), C)
    End Function

    ''' <summary>
    ''' An item or control of a form or control by its designer name (the designer's fields are
    ''' Friend to their assembly; a WithEvents field is stored as _name), or a property.
    ''' </summary>
    Public Function item(Of T)(pOwner As Object, pName As String) As T
        Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly
        Dim lType As Type = pOwner.GetType
        Do While lType IsNot Nothing
            Dim lField As Reflection.FieldInfo = If(lType.GetField(pName, lFlags), lType.GetField("_" & pName, lFlags))
            If lField IsNot Nothing Then Return CType(lField.GetValue(pOwner), T)
            Dim lProperty As Reflection.PropertyInfo = lType.GetProperty(pName, lFlags)
            If lProperty IsNot Nothing Then Return CType(lProperty.GetValue(pOwner, Nothing), T)
            lType = lType.BaseType
        Loop
        Throw New MissingFieldException(pOwner.GetType.Name, pName)
    End Function

    ''' <summary>
    ''' A dialog that pOpen opens (a click), driven by pAction once it shows and closed afterwards if
    ''' pAction left it open; what fails in pAction fails the test.
    ''' </summary>
    Public Sub drive(Of T As Form)(pOpen As Action, pAction As Action(Of T))
        Dim lError As Exception = Nothing
        Using lDriver As New FormDriver(Of T)(
            Sub(pForm, pCount)
                Try
                    pAction(pForm)
                Catch ex As Exception
                    lError = ex
                End Try
                If pForm.Visible AndAlso pForm.DialogResult = DialogResult.None Then pForm.Close()
            End Sub)
            pOpen()
            If lError IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(lError).Throw()
            Assert.True(lDriver.mCount = 1, GetType(T).Name & " did not open")
        End Using
    End Sub

    ''' <summary>
    ''' A driver of its own that answers each message box Yes (or OK; or the answer given) and keeps
    ''' its text, also when the box opens inside another driver's action (Mono's message box keeps its
    ''' text in a field).
    ''' </summary>
    Public Function answerMessages(pTexts As List(Of String), Optional pAnswer As DialogResult = DialogResult.Yes) As FormDriver(Of Form)
        Return New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If Not pForm.GetType.Name.Contains("MessageBox") Then Return
                pTexts.Add(CStr(pForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pForm)))
                pForm.DialogResult = pAnswer
                pForm.Close()
            End Sub)
    End Function

    ''' <summary>
    ''' Message boxes answered Yes with their text kept, but No to "try the restart again" (a restart
    ''' that fails asks it after each try).
    ''' </summary>
    Public Function answerMessagesNo(pTexts As List(Of String)) As FormDriver(Of Form)
        Return New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If Not pForm.GetType.Name.Contains("MessageBox") Then Return
                Dim lText As String = CStr(pForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pForm))
                pTexts.Add(lText)
                pForm.DialogResult = If(lText.Contains("再次尝试重启"), DialogResult.No, DialogResult.Yes)
                pForm.Close()
            End Sub)
    End Function

    ''' <summary>
    ''' Text typed into a control as a user types it: the control takes the focus first (forms that
    ''' watch their fields through FormDeck count an edit only after the field was entered).
    ''' </summary>
    Public Sub typeInto(pControl As Control, pText As String)
        pControl.Focus()
        pControl.Text = pText
    End Sub

    ''' <summary>The item of a list whose value (mValue or theValue, an enum as its number) is pValue, selected.</summary>
    Public Sub pick(pList As ComboBox, pValue As Object)
        Dim lText = Function(p As Object) Convert.ToString(If(TypeOf p Is [Enum], Convert.ToInt64(p), p), Globalization.CultureInfo.InvariantCulture)
        Dim lWanted As String = lText(pValue)
        For i = 0 To pList.Items.Count - 1
            Dim lItem As Object = pList.Items(i)
            Dim lMember As String = If(lItem.GetType.GetProperty("mValue") IsNot Nothing OrElse lItem.GetType.GetField("mValue") IsNot Nothing, "mValue", "theValue")
            If lText(CallByName(lItem, lMember, CallType.Get)) = lWanted Then
                pList.SelectedIndex = i
                Return
            End If
        Next
        Throw New ArgumentException(lWanted & " is not in " & pList.Name)
    End Sub

    ''' <summary>
    ''' Rows typed into the new row of a grid, one after the other, cell by cell (by column name) as a
    ''' user enters them (a list cell takes the item of that value, see pick).
    ''' </summary>
    Public Sub enterRows(pGrid As DataGridView, pRows As IEnumerable(Of Dictionary(Of String, Object)))
        For Each lRow In pRows
            Dim lIndex As Integer = pGrid.NewRowIndex
            For Each lCell In lRow
                pGrid.CurrentCell = pGrid.Rows(lIndex).Cells(lCell.Key)
                If Not pGrid.IsCurrentCellInEditMode Then pGrid.BeginEdit(False)
                Assert.True(pGrid.EditingControl IsNot Nothing, lCell.Key & " is not editable")
                If TypeOf pGrid.EditingControl Is ComboBox Then
                    pick(CType(pGrid.EditingControl, ComboBox), lCell.Value)
                Else
                    pGrid.EditingControl.Text = Convert.ToString(lCell.Value, Globalization.CultureInfo.InvariantCulture)
                End If
                pGrid.NotifyCurrentCellDirty(True)
                Assert.True(pGrid.EndEdit(), lCell.Key)
            Next
        Next
    End Sub

    ''' <summary>
    ''' A click on a bar item, as the user can give it only while the item is enabled.
    ''' </summary>
    Public Sub click(pItem As DevComponents.DotNetBar.BaseItem)
        Assert.True(pItem.Enabled, pItem.Name & " is disabled")
        pItem.RaiseClick()
    End Sub

    Public Sub click(pButton As Button)
        Assert.True(pButton.Enabled, pButton.Name & " is disabled")
        pButton.PerformClick()
    End Sub

    Public Sub click(pItem As ToolStripItem)
        Assert.True(pItem.Enabled, pItem.Name & " is disabled")
        pItem.PerformClick()
    End Sub

    ''' <summary>
    ''' The Windows Forms synchronization context on the test's thread until the returned object is
    ''' disposed, as the program's UI thread has it (the test runner puts its own there): a handler
    ''' that awaits goes on in this thread's message loop.
    ''' </summary>
    Public Function windowsFormsContext() As IDisposable
        Dim lBefore As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Return New ContextRestore With {.mBefore = lBefore}
    End Function

    Private Class ContextRestore
        Implements IDisposable
        Public mBefore As Threading.SynchronizationContext
        Public Sub Dispose() Implements IDisposable.Dispose
            Threading.SynchronizationContext.SetSynchronizationContext(mBefore)
        End Sub
    End Class
End Module
