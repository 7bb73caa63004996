' Keeps per-form bookkeeping: wrappers for input controls, controls that follow the form's size,
' and a help label whose text a timer restores. BoxForm should supply the form first, because
' added control wrappers receive it and AddTreeView refuses to work without it. Form Resize events
' drive each registered ControlAutoReSize and then raise ResizeComplete. Wrappers get a reference
' back to this deck, and raiseValueChange and raiseUserHandle set valueIsChanged before raising
' their events. Help text shown by ShowHelp or ShowHelp2 is reverted when the current timer ticks.
Imports System.Windows.Forms

Public Class FormDeck

    Public Sub New(ByVal xGlobal As GlobalBase)
        MyBase.New()
        Me.theGlobal = xGlobal
        '初始化环境
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Initialize_Renamed()
        myCanMovePrintElement = True
    End Sub

    Private Sub Class_Terminate_Renamed()
        myCollValidate = Nothing
        myForm = Nothing
        myLabel = Nothing
        myxTimer = Nothing

        myCollResize = Nothing

    End Sub

    ''' <summary>
    ''' Returns False and keeps any earlier form when given Nothing. Because myForm is WithEvents,
    ''' assigning it hooks myForm_Resize to the new form.
    ''' </summary>
    Public Function BoxForm(ByVal form1 As Form) As Boolean
        If form1 Is Nothing Then
            BoxForm = False
        Else
            myForm = form1
            BoxForm = True
        End If
    End Function

    Delegate Sub valueChangeEventHandler(ByVal changeObject As Control)
    Public Event valueChange As valueChangeEventHandler

    Delegate Sub userHandleEventHandler(ByVal handleObject As Control)
    Public Event userHandle As userHandleEventHandler

    Delegate Sub ResizeCompleteEventHandler(ByVal sFormName As String)
    Public Event ResizeComplete As ResizeCompleteEventHandler

    Private myCollValidate As New Collection
    Private myCollResize As New Collection

    '保存已初始化的键入控件,方便打印时删除
    Private myCollPrint As New Collection
    Private WithEvents myForm As Form

    Private myLabel As Label
    Private WithEvents myxTimer As Timer
    Private mysOldHelp As String
    Private mynOldColor As Integer
    Private mynTimer As Integer
    '标示窗口是否发生过修改
    Private m_valueChanged As Boolean
    Private myCanMovePrintElement As Short
    Public theGlobal As GlobalBase

    Private m_timerHelp As Timer
    Private m_timerIndex As Timer


    Public Function AppParameter(ByVal Control1 As Control, Optional ByVal eType As VariantType = VariantType.String, Optional ByRef Control2 As Object = Nothing) As Boolean
        AppParameter = AddControl(Control1, eType, Control2)
    End Function


    ''' <summary>
    ''' TreeViews are sent to AddTreeView, so eType and Control2 are ignored for them. Other
    ''' controls get a ControlDeck that receives the form as it is now, so a later BoxForm does not
    ''' update wrappers already created.
    ''' </summary>
    Public Function AddControl(ByVal Control1 As Control, Optional ByVal eType As VariantType = VariantType.String, Optional ByVal Control2 As Object = Nothing) As Boolean
        If TypeOf Control1 Is TreeView Then
            AddControl = AddTreeView(Control1)
            Exit Function
        End If

        Dim myTextBoxx As New ControlDeck
        myTextBoxx.BoxForm(Me.myForm)
        myTextBoxx.Box(Control1, Control2)
        myTextBoxx.parentFormDeck = Me
        myTextBoxx.varType_Renamed = eType
        '
        myCollValidate.Add(myTextBoxx)

        AddControl = True
    End Function

    'bLeft      : if true,-距moom.left变      ;if false,不能改变
    'bTop       : if true.-距moom.top变      ;if false, 不能改变
    'bRight     : if true,-按moom.with的比例变;if false, moom.right相对于moom.left 距离不变
    'bBottom    : if true,-按moom.height的比例变;if false,moom.bottom相对于moom.top 距离不变

    'eg        :(moom.left=100;moom.textwith=100moom.with=500 moom.height=400)
    '           when moom.resize the result is left =100,textwith=400,top =?height= 2*400       
    '

    Public Function SetAutoResize(ByVal x1 As Control, Optional ByRef bLeft As Boolean = True, Optional ByRef bTop As Boolean = True, Optional ByRef bRight As Boolean = True, Optional ByRef bBottom As Boolean = True) As Boolean
        ' Each call adds a new entry, so registering the same control twice makes it resize twice
        ' per form resize.
        Dim new_ctrl As ControlAutoReSize
        new_ctrl = New ControlAutoReSize
        new_ctrl.BoxControl(x1, bLeft, bTop, bRight, bBottom)
        myCollResize.Add(new_ctrl)
        SetAutoResize = True
    End Function


    Public Function AddTreeView(ByVal x1 As TreeView) As Boolean
        If myForm Is Nothing Then
            AddTreeView = False
        ElseIf x1 Is Nothing Then
            AddTreeView = False
        Else
            ' Tree wrappers go into the same collection as the ControlDeck wrappers.
            Dim clsX As New ClsXTreeView
            clsX.Box(x1)
            myCollValidate.Add(clsX)
            AddTreeView = True
        End If
    End Function

    Public Function AddComboBox(ByVal xCmb As ComboBox, Optional ByVal eType As VariantType = VariantType.String) As Boolean
        AddComboBox = AddControl(xCmb, eType)
    End Function

    Public Sub SetFocus(ByVal x1 As Control)
        ' Any error here is swallowed. Controls other than TextBox and ComboBox are ignored rather
        ' than focused.
        On Error Resume Next
        If x1 Is Nothing Then Exit Sub

        If TypeOf x1 Is TextBox Then
            With CType(x1, TextBox)
                ' Selects the whole text before focusing, so typing replaces the existing value.
                .SelectionStart = 0
                .SelectionLength = Len(x1.Text)
                .Focus()
            End With
            Exit Sub
        End If

        If TypeOf x1 Is ComboBox Then
            With CType(x1, ComboBox)
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
                .Focus()
            End With
        End If
    End Sub


    Public Function BoxHelp2(ByVal xLab As Label, ByVal xTimer As Timer) As Boolean
        ' Does nothing if either argument is Nothing. The original text and colour are saved here
        ' so myxTimer_Tick can restore them.
        If Not xLab Is Nothing And Not xTimer Is Nothing Then
            myLabel = xLab
            mysOldHelp = myLabel.Text

            'oldForeColor to described showhelp
            mynOldColor = ColorTranslator.ToOle(myLabel.ForeColor)
            myxTimer = xTimer
            ' Assigning to the WithEvents field hooks myxTimer_Tick. The timer stays off until a
            ' ShowHelp call starts it.
            myxTimer.Enabled = False
        Else
            Exit Function
        End If
    End Function

    Public Function BoxHelp(ByVal xLab As Label, Optional ByVal sTimer As String = "help") As Boolean
        If xLab Is Nothing Then Exit Function
        myLabel = xLab
        mysOldHelp = myLabel.Text


        ' The comparison is case-insensitive: "Index" or "INDEX" picks the index timer, and any
        ' other text picks the help timer. Each call creates a fresh Timer and replaces the
        ' previous one in the WithEvents field.
        Select Case LCase(sTimer)
            Case "index"
                m_timerIndex = New Timer
                myxTimer = m_timerIndex
            Case Else
                m_timerHelp = New Timer
                myxTimer = m_timerHelp

        End Select

        ' BoxHelp does not capture the label colour, so a later tick restores whatever mynOldColor
        ' already holds.
        myxTimer.Enabled = False
    End Function

    ''' <summary>
    ''' Needs BoxHelp or BoxHelp2 first, because myLabel and myxTimer are used directly. A duration
    ''' under 1000 ms does not start the timer, so the text stays until something else changes it.
    ''' </summary>
    Public Function ShowHelp(ByVal s1 As String, Optional ByVal nMillisecond As Integer = 3000) As Boolean
        myLabel.Text = s1
        If nMillisecond >= 1000 Then
            myxTimer.Interval = nMillisecond
            myxTimer.Enabled = True
        End If
    End Function

    Public Enum ShowHelpType
        ShowNormal
        ShowAlert
    End Enum

    Public Function ShowHelp2(ByVal s1 As String, Optional ByVal nMillisecond As Integer = 3000, Optional ByVal eType As ShowHelpType = ShowHelpType.ShowNormal) As Boolean
        myLabel.Text = s1

        ' Alert shows red (255, 0, 0) and normal shows black. The tick restores the saved colour
        ' either way.
        If eType = ShowHelpType.ShowAlert Then
            myLabel.ForeColor = ColorTranslator.FromOle(RGB(255, 0, 0))
        ElseIf eType = ShowHelpType.ShowNormal Then
            myLabel.ForeColor = ColorTranslator.FromOle(RGB(&H0, &H0, &H0))
        End If

        If nMillisecond >= 1000 Then
            myxTimer.Interval = nMillisecond
            myxTimer.Enabled = True
        End If

    End Function

    Private Sub myForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myForm.Resize
        Dim TPctrl As ControlAutoReSize

        ' Skipped while minimized, so controls are not resized to the collapsed client area.
        If myForm.WindowState = FormWindowState.Minimized Then Exit Sub

        For Each TPctrl In myCollResize
            TPctrl.Resize()

        Next
        ' Lets pending messages, such as repaints from the resized controls, run before listeners
        ' learn the resize is done.
        System.Windows.Forms.Application.DoEvents()
        RaiseEvent ResizeComplete(myForm.Name)
    End Sub

    Private Sub myxTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles myxTimer.Tick
        myLabel.Text = mysOldHelp
        myLabel.ForeColor = ColorTranslator.FromOle(mynOldColor)
        myxTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' The flag is set before the event, so handlers already see valueIsChanged as True.
    ''' </summary>
    Public Sub raiseValueChange(ByVal changeObject As Control)
        valueIsChanged = True
        RaiseEvent valueChange(changeObject)
    End Sub
    Public Sub raiseUserHandle(ByVal handleObject As Control)
        valueIsChanged = True
        RaiseEvent userHandle(handleObject)
    End Sub
    ''' <summary>
    ''' 如果窗体上的数据发生过修改，这个属性的值就是真，使用者有责任把它改回假 
    ''' </summary>
    Public Property valueIsChanged() As Boolean
        Get
            Return Me.m_valueChanged
        End Get
        Set(ByVal value As Boolean)
            Me.m_valueChanged = value
        End Set
    End Property

End Class
