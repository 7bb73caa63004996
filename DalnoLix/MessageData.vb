''' <summary>
''' 消息队列中传递消息的负载
''' </summary>
Public Class MessageData
    ''' <summary>
    ''' Message number, copied by NewData.
    ''' </summary>
    Private m_nID As Integer
    Private m_sDefind As String  '自己定义的消息类型
    Private m_sn As String

    Private m_remark As String
    Private m_sSender As String
    Private m_NeedLog As Boolean
    Private myMender As String
    Private myTime As Date
    Public Control1 As String
    Public Control2 As String
    Public Control3 As String
    Public Control4 As String

    ''' <summary>
    ''' A 1-based VB Collection of receiver names, created empty by the constructor.
    ''' </summary>
    Private myReceiverList As Collection  '各收听消息者列表

    Property Time() As Date
        Get
            Return myTime
        End Get
        Set(ByVal Value As Date)
            myTime = Value
        End Set
    End Property
    Property Mender() As String
        Get
            Return myMender
        End Get
        Set(ByVal Value As String)
            myMender = Value
        End Set
    End Property
    ''' <summary>
    ''' 此消息是否作为日志记录到数据库
    ''' </summary>
    Property NeedLog() As Boolean
        Get
            Return m_NeedLog
        End Get
        Set(ByVal Value As Boolean)
            m_NeedLog = Value
        End Set
    End Property

    '消息的ID
    Property id() As Integer
        Get
            Return m_nID
        End Get
        Set(ByVal Value As Integer)
            m_nID = Value
        End Set
    End Property

    '消息的序号
    Property sn() As String
        Get
            Return m_sn
        End Get
        Set(ByVal Value As String)
            m_sn = Value
        End Set
    End Property

    '消息的发送者
    Property Sender() As String
        Get
            Return m_sSender
        End Get
        Set(ByVal Value As String)
            m_sSender = Value
        End Set
    End Property

    '消息的接受者
    Property Receiver() As Collection
        Get
            Return myReceiverList
        End Get
        Set(ByVal Value As Collection)
            myReceiverList = Value
        End Set
    End Property

    '消息的备注，表明消息的内容或参数
    Property remark() As String
        Get
            Return m_remark
        End Get
        Set(ByVal Value As String)
            m_remark = Value
        End Set
    End Property

    '消息的绝对定义号，代表消息的类型及目的
    Property Defind() As String
        Get
            Return m_sDefind
        End Get
        Set(ByVal Value As String)
            m_sDefind = Value
        End Set
    End Property

    ''' <summary>
    ''' Does not check for duplicates, so the same name can be added twice.
    ''' </summary>
    Function AddReceiver(ByVal s1 As String) As Boolean
        myReceiverList.Add(s1)
    End Function

    Function RemoveReceiver(ByVal s1 As String) As Boolean
        Dim i As Integer
        ' Walks backward so removing item i does not shift items not yet visited. For example, [a,
        ' b, a] with s1 = a removes index 3, keeps b, removes index 1, and leaves [b]. The result
        ' is True only if something was removed.
        For i = myReceiverList.Count To 1 Step -1
            If myReceiverList.Item(i) = s1 Then
                myReceiverList.Remove(i)
                RemoveReceiver = True
            End If
        Next
    End Function

    Function RemoveAllReceiver() As Boolean
        ' Swaps in a new Collection instead of clearing the old one, so a Collection already read
        ' through Receiver keeps its entries.
        myReceiverList = New Collection
        RemoveAllReceiver = True
    End Function

    Function HaveReceiver(ByVal s1 As String) As Boolean
        Dim i As Integer
        For i = 1 To myReceiverList.Count
            If myReceiverList.Item(i) = s1 Then
                HaveReceiver = True
                Exit Function
            End If
        Next
        HaveReceiver = False
    End Function

    ''' <summary>
    ''' Copies the receivers into a new Collection, so changing the copy's receivers leaves this
    ''' message unchanged. Time, Mender and NeedLog are not copied. The copy gets the constructor's
    ''' current time and NeedLog True.
    ''' </summary>
    Function NewData() As MessageData
        Dim oNewData As New MessageData
        oNewData.id = m_nID
        oNewData.Defind = m_sDefind
        oNewData.sn = m_sn
        For Each obj As Object In myReceiverList
            oNewData.AddReceiver(obj)
        Next
        oNewData.remark = m_remark
        oNewData.Sender = m_sSender
        oNewData.Control1 = Me.Control1
        oNewData.Control2 = Me.Control2
        oNewData.Control3 = Me.Control3
        oNewData.Control4 = Me.Control4
        Return oNewData
    End Function

    ''' <summary>
    ''' Sender defaults to the logged-in user's name, or "System" when no user is set.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_nID = 0
        m_sn = vbNullString
        myReceiverList = New Collection
        m_remark = vbNullString
        m_sDefind = vbNullString
        If MyHub.mBase.user Is Nothing Then
            m_sSender = "System"
        Else
            m_sSender = MyHub.mBase.user.userName
        End If
        m_NeedLog = True
        ' Time is the moment of construction, not of sending.
        myTime = Now
    End Sub

    Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Builds text such as sender发送 给 r1和r2和r3. The loop stops at Count-1 and leaves i equal to
    ''' Count, so the last receiver is appended without 和. With one receiver the loop body never
    ''' runs and i stays 1. With none, only the sender part is returned. This is not an override of
    ''' ToString.
    ''' </summary>
    Function ToString_Renamed() As String
        Dim i As Short
        ToString_Renamed = m_sSender & "发送"
        ToString_Renamed = ToString_Renamed & " 给 "
        For i = 1 To Receiver.Count - 1
            ToString_Renamed = ToString_Renamed & Receiver(i) & "和"
        Next
        If Receiver.Count > 0 Then ToString_Renamed = ToString_Renamed & Receiver(i)
    End Function
End Class
