''' <summary>
''' Maps a message-center message to the "MessageCenter_Data" table through the DBProxy attributes.
''' Properties marked DBField are the stored columns. The m-prefixed properties carry no DBField and
''' hold runtime data: a callback with its arguments, named check values, sound settings, show
''' location and display text. Equals compares message content rather than the key or the time, so
''' it can spot repeated messages. CompareTo sorts the newest first.
''' </summary>
<Lorvinix.Contracts.DBProxy.V1.DBTable("MessageCenter_Data", false, "")> _
Public Class ETCombinedMessage
    Inherits Lorvinix.DBProxy.DBArmor.EntityBase
    Implements IEquatable(Of ETCombinedMessage)
    Implements IComparable(Of ETCombinedMessage)


    ''' <summary>
    ''' The key is kept in the base class's mGID, so setting fKey and setting mGID change the same
    ''' value.
    ''' </summary>
    <Lorvinix.Contracts.DBProxy.V1.DBField(), Lorvinix.Contracts.DBProxy.V1.DBKey()> _
    Public Property fKey() As Guid
        Get
            Return MyBase.mGID
        End Get
        Set(ByVal value As Guid)
            MyBase.mGID = value
        End Set
    End Property

    ''' <summary>
    ''' fMessage is the only field here marked with mIsNeed:=true.
    ''' </summary>
    <Lorvinix.Contracts.DBProxy.V1.DBField(mIsNeed:=true)> _
    Public Property fMessage() As String
    <Lorvinix.Contracts.DBProxy.V1.DBField()> _
    Public Property fNeedConfirm As Boolean
    <Lorvinix.Contracts.DBProxy.V1.DBField()> _
    Public Property fConfirmType As EMConfirmType
    
    ''' <summary>
    ''' The callback and its argument array are only held here; this class never invokes them.
    ''' </summary>
    Public Property mCallBack As System.Delegate
    Public Property mCallParameter As Object()

    ''' <summary>
    ''' The backing field is public, so code that reads it directly can get Nothing; the property
    ''' getter never returns Nothing.
    ''' </summary>
    Public _CheckValueDict As Dictionary(Of String, Lorvinix.ShareModule.ValueObject(Of Boolean))
    Public Property mCheckValueDict As Dictionary(Of String, Lorvinix.ShareModule.ValueObject(Of Boolean))
        Get
            ' Creating the dictionary on first read means that assigning Nothing through the
            ' setter leads to a fresh empty dictionary on the next read.
            If _CheckValueDict Is Nothing Then
                _CheckValueDict = New Dictionary(Of String, Lorvinix.ShareModule.ValueObject(Of Boolean))
            End If
            Return _CheckValueDict
        End Get
        Set(value As Dictionary(Of String, Lorvinix.ShareModule.ValueObject(Of Boolean)))
            _CheckValueDict = value
        End Set
    End Property
    ''' <summary>
    ''' Adds or replaces a check value, so a repeated name does not throw as Dictionary.Add would;
    ''' addCheckValue("a","x") then addCheckValue("a","y",True) leaves one entry holding "y" and
    ''' True.
    ''' </summary>
    Public Sub addCheckValue(ByVal pName As String, ByVal pText As String, Optional ByVal pDefaultValue As Boolean = False)
        With Me.mCheckValueDict
            If .ContainsKey(pName) Then
                Me.mCheckValueDict(pName) = New Lorvinix.ShareModule.ValueObject(Of Boolean)(pText, pDefaultValue)
            Else
                .Add(pName, New Lorvinix.ShareModule.ValueObject(Of Boolean)(pText, pDefaultValue))
            End If
        End With
    End Sub

    ''' <summary>
    ''' 声音文件名
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mPlaySoundFileName As String
    ''' <summary>
    ''' Defaults to 1 play; setSoundInfo sets the file name and the repeat count together.
    ''' </summary>
    Public Property mPlaySoundRepeat As Integer = 1
    Public Sub setSoundInfo(pWAVFileName As String, Optional pRepeat As Integer = 1)
        mPlaySoundFileName = pWAVFileName
        mPlaySoundRepeat = pRepeat
    End Sub

    
    <Lorvinix.Contracts.DBProxy.V1.DBField(), Lorvinix.Contracts.DBProxy.V1.DBIndex(),
     Lorvinix.Contracts.DBProxy.V1.DBOrder(False), Lorvinix.Contracts.DBProxy.V1.DBCondition("fCreateTime", Lorvinix.Contracts.DBProxy.V1.CompareType.BigAndEqual),
     Lorvinix.Contracts.DBProxy.V1.DBCondition("fHistoryClear", Lorvinix.Contracts.DBProxy.V1.CompareType.Equal)> _
    Public Property fCreateTime() As Date

    ''' <summary>
    ''' ToLongTimeString keeps only the time, in the current culture, so messages from different
    ''' days at the same clock time show the same text.
    ''' </summary>
    Public ReadOnly Property mCreateTimeShowInfo As String
        Get
            Return Me.fCreateTime.ToLongTimeString()
        End Get
    End Property

    <Lorvinix.Contracts.DBProxy.V1.DBField()> Public Property fClassGID As Guid

    ''' <summary>
    ''' Stored under the column name "fType", not under the property name.
    ''' </summary>
    <Lorvinix.Contracts.DBProxy.V1.DBField("fType")>
    Public Property fMessageStatus As DalnoLix.Contracts.Base.EMMessageStatus
    ''' <summary>
    ''' mShowLocation is not stored, yet Equals compares it.
    ''' </summary>
    Public Property mShowLocation As DalnoLix.Contracts.Base.EMGlobalMessageShowLocation


    ''' <summary>
    ''' fHandleUser and fHandleTime are nullable and stay Nothing until a handler is recorded.
    ''' </summary>
    <Lorvinix.Contracts.DBProxy.V1.DBField()>
    Public Property fHandleUser As Guid?
    <Lorvinix.Contracts.DBProxy.V1.DBField()>
    Public Property fHandleTime As Date?

    <Lorvinix.Contracts.DBProxy.V1.DBField()>
    Public Property fHandleResult As EMMessageHandleResult
    Public ReadOnly Property mHandleResultText As String
        Get
            Return EnumProvider.getValueDescription(Of EMMessageHandleResult)(Me.fHandleResult)
        End Get
    End Property
    ''' <summary>
    ''' Reduces the result to three texts: userDO and userCancel show their own descriptions, and
    ''' every other value shows the description of expire.
    ''' </summary>
    Public ReadOnly Property mHandleResultForDisableText As String
        Get
            Select Case Me.fHandleResult
                Case EMMessageHandleResult.userDO
                    Return EnumProvider.getValueDescription(Of EMMessageHandleResult)(EMMessageHandleResult.userDO)
                Case EMMessageHandleResult.userCancel
                    Return EnumProvider.getValueDescription(Of EMMessageHandleResult)(EMMessageHandleResult.userCancel)
                Case Else
                    Return EnumProvider.getValueDescription(Of EMMessageHandleResult)(EMMessageHandleResult.expire)
            End Select
        End Get
    End Property

    <Lorvinix.Contracts.DBProxy.V1.DBField()>
    Public Property fAutoCloseSecond As Integer = 0

    ''' <summary>
    ''' Compares class, confirm flag, show location, status and text in that order, and stops at the
    ''' first difference. Key, create time and handling fields are ignored. VB string comparison
    ''' treats Nothing and "" as equal. Passing Nothing as other throws a NullReferenceException at
    ''' the first member access.
    ''' </summary>
    Public Function Equals(ByVal other As ETCombinedMessage) As Boolean Implements IEquatable(Of ETCombinedMessage).Equals
        With other
            If .fClassGID <> Me.fClassGID Then
                Return False
            ElseIf .fNeedConfirm <> Me.fNeedConfirm Then
                Return False
            ElseIf .mShowLocation <> Me.mShowLocation Then
                Return False
            ElseIf .fMessageStatus <> Me.fMessageStatus Then
                Return False
            ElseIf .fMessage <> Me.fMessage Then
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' The comparison is reversed, so sorting puts the newest first: if Me is 10:00 and other is
    ''' 09:00, the result is -1 and Me comes first.
    ''' </summary>
    Public Function CompareTo(ByVal other As ETCombinedMessage) As Integer Implements IComparable(Of ETCombinedMessage).CompareTo
        If Me.fCreateTime > other.fCreateTime Then
            Return -1
        ElseIf Me.fCreateTime < other.fCreateTime Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' A runtime flag with no DBField; this class never reads it.
    ''' </summary>
    Public Property mNotSaveToDB As Boolean

    <Lorvinix.Contracts.DBProxy.V1.DBField()> _
    Public Property fParentGID As Guid?

    Public Property mImportanceDegree As Contracts.Base.EMImportanceDegree

End Class
