' Plays WAV files on background threads while keeping a shared list of SoundInfo entries, which
' marks the sounds still allowed to play. playSound adds an entry under the write lock and starts
' a thread in playSound2; that thread replays the file until its repeat count runs out, then
' removes the entry. The stop methods only remove entries, and they stop My.Computer.Audio once
' the list is empty. A playing thread notices its missing entry before its next repetition.
' Dispose sets mHalt, empties the list, waits one second and releases the lock.
Imports System.IO
Imports System.Threading

Public Class SoundPlayer
  Implements IDisposable

  ''' <summary>
  ''' One entry per sound key; staying in this list is what keeps a playback thread looping.
  ''' </summary>
  Private _SoundInfoList As New List(Of SoundInfo)
  Private _RWLock As New ReaderWriterLockSlim

  ''' <summary>
  ''' True while any entry remains, including one whose thread has not played yet.
  ''' </summary>
  Public ReadOnly Property mSoundPlaying() As Boolean
    Get
      _RWLock.EnterReadLock()
      Try
        If _SoundInfoList.Count <= 0 Then Return False
        Return True
      Finally
        _RWLock.ExitReadLock()
      End Try

    End Get
  End Property


  Public Function getSoundList() As List(Of SoundInfo)
    _RWLock.EnterReadLock()
    Try
      ' Returns a copy, so callers can enumerate it without holding the lock.
      Return _SoundInfoList.ToList
    Finally
      _RWLock.ExitReadLock()
    End Try
  End Function

  Public Sub New(ByVal pSoundFileName As String, ByVal pRepeat As Integer, ByVal pKey As Guid)
    playSound(pSoundFileName, pRepeat, pKey)
  End Sub
  Public Sub New()


  End Sub


  Public Sub playSoundDirectory(ByVal pWAVFileName As String, ByVal pRepeat As Integer)
    ' For example, "alarm" becomes StartupPath\Sound\alarm.WAV. A missing file is silently
    ' ignored, and each call gets a new key.
    Dim fSoundFileName As String = Application.StartupPath & "\Sound\" & pWAVFileName & ".WAV"
    If Not File.Exists(fSoundFileName) Then Return
    playSound(fSoundFileName, pRepeat, Guid.NewGuid)
  End Sub

  Public Sub playSound(ByVal pSoundFileName As String, ByVal pRepeat As Integer, ByVal pKey As Guid)
    Dim fSoundInfo As New SoundInfo(pSoundFileName, pRepeat, pKey)
    ' When the base is missing or halted, the entry is built but never added, so nothing plays.
    If MyHub.mBase Is Nothing Then Return
    If MyHub.mBase.mHalt Then Return
    _RWLock.EnterWriteLock()
    Try
      ' A key that is already in the list is ignored rather than restarted.
      If _SoundInfoList.Exists(Function(p As SoundInfo) p.mGID = pKey) Then Return
      _SoundInfoList.Add(fSoundInfo)
    Finally
      _RWLock.ExitWriteLock()
    End Try

    Dim fThread As New Thread(AddressOf playSound2)
    fThread.IsBackground = True
    fThread.Start(fSoundInfo)
  End Sub
  Private Sub playSound2(ByVal pParameter As Object)

    Dim fSoundInfo As SoundInfo = DirectCast(pParameter, SoundInfo)
    Dim fContinue As Boolean = False

    Try
      ' Repeat 0 loops until the entry is removed or playback halts. A negative repeat plays
      ' nothing. A positive count plays that many times; e.g. 2 plays twice and then leaves the
      ' loop.
      If fSoundInfo.mRepeat = 0 Then
        fContinue = True
      ElseIf fSoundInfo.mRepeat < 0 Then
        Return
      End If
      If Not My.Computer.FileSystem.FileExists(fSoundInfo.mSoundFile) Then Return

      Do While fContinue OrElse fSoundInfo.mRepeat > 0
        If Me.mHalt Then Return
        If Me.disposedValue Then Return
        _RWLock.EnterReadLock()
        Try
          ' Checked before each repetition, so removing the entry stops looping from the next pass
          ' on.
          If _SoundInfoList.Count <= 0 Then Return
          If Not _SoundInfoList.Contains(fSoundInfo) Then Return
        Finally
          _RWLock.ExitReadLock()
        End Try

        ' Blocks this thread until one play of the file ends.
        My.Computer.Audio.Play(fSoundInfo.mSoundFile, AudioPlayMode.WaitToComplete)
        fSoundInfo.mRepeat -= 1
      Loop
    Finally
      ' Uses a local copy because Dispose sets _RWLock to Nothing. The entry is removed on every
      ' exit path, so mSoundPlaying turns False once playback ends.
      Dim fLock As ReaderWriterLockSlim = _RWLock
      If fLock IsNot Nothing AndAlso _SoundInfoList IsNot Nothing Then
        fLock.EnterWriteLock()
        Try
          If _SoundInfoList IsNot Nothing AndAlso _SoundInfoList.Contains(fSoundInfo) Then _SoundInfoList.Remove(fSoundInfo)
        Finally
          fLock.ExitWriteLock()
        End Try
      End If
    End Try

  End Sub

  '终止一个声音
  Public Sub stopOneSound(ByVal pCloseGID As Guid)
    ' Audio output is stopped only when the list becomes empty; otherwise the removed sound's
    ' thread ends after its current play.
    Dim fAllSoundStoped As Boolean = False
    _RWLock.EnterWriteLock()
    Try
      If _SoundInfoList Is Nothing OrElse _SoundInfoList.Count = 0 Then Return
      Dim fSound As SoundInfo = _SoundInfoList.Find(Function(p As SoundInfo) p.mGID = pCloseGID)
      If fSound IsNot Nothing Then _SoundInfoList.Remove(fSound)
      If _SoundInfoList.Count <= 0 Then fAllSoundStoped = True
    Finally
      _RWLock.ExitWriteLock()
    End Try

    If fAllSoundStoped Then
      My.Computer.Audio.Stop()
    End If
  End Sub

  '终止全部声音
  Public Sub stopAllSound(ByVal pDisableCloseList As List(Of Guid))
    If pDisableCloseList Is Nothing OrElse pDisableCloseList.Count <= 0 Then stopAllSound()
    Dim fAllStoped As Boolean = False
    _RWLock.EnterWriteLock()
    Try
      If _SoundInfoList Is Nothing OrElse _SoundInfoList.Count = 0 Then Return
      ' Keys in pDisableCloseList are kept and every other entry is removed. The loop walks
      ' backwards, so a removal never shifts an index still to be visited.
      For i As Integer = _SoundInfoList.Count - 1 To 0 Step -1
        Dim fSound As SoundInfo = _SoundInfoList(i)
        If pDisableCloseList.Exists(Function(p As Guid) p = fSound.mGID) Then
          Continue For
        End If
        _SoundInfoList.Remove(fSound)
      Next

      If _SoundInfoList.Count <= 0 Then fAllStoped = True
    Finally
      _RWLock.ExitWriteLock()
    End Try

    If fAllStoped Then
      My.Computer.Audio.Stop()
    End If
  End Sub

  ''' <summary>
  ''' Clears every entry and stops audio unconditionally, even if the list was already empty.
  ''' </summary>
  Public Sub stopAllSound()
    _RWLock.EnterWriteLock()
    Try
      If _SoundInfoList IsNot Nothing Then _SoundInfoList.Clear()
    Finally
      _RWLock.ExitWriteLock()
    End Try

    My.Computer.Audio.Stop()
  End Sub

  ''' <summary>
  ''' Sets mHalt before anything else, so loops and new plays stop. The one-second sleep gives
  ''' running threads time to see the halt before the list and lock are released. A second call only
  ''' sets the flags again.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    mHalt = True
    If Not Me.disposedValue Then
      _RWLock.EnterWriteLock()
      Try
        If _SoundInfoList IsNot Nothing Then _SoundInfoList.Clear()
      Finally
        _RWLock.ExitWriteLock()
      End Try

      Thread.Sleep(1000)
      '移除引用
      _SoundInfoList = Nothing
      _RWLock.Dispose()
      _RWLock = Nothing
    End If

    Me.disposedValue = True
  End Sub

  Private disposedValue As Boolean = False        ' 检测冗余的调用


  Private _mHalt As Boolean
  ''' <summary>
  ''' Read by playSound2 before every repetition; setting it ends loops without changing the list.
  ''' </summary>
  Public Property mHalt() As Boolean
    Get
      Return _mHalt
    End Get
    Set(ByVal value As Boolean)
      _mHalt = value
    End Set
  End Property

#Region " IDisposable Support "
  ' Visual Basic 添加此代码的目的是正确实现可处置模式。
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
#End Region


End Class

''' <summary>
''' One play request; mRepeat is counted down in place by the playing thread.
''' </summary>
Public Class SoundInfo
  Public Property mGID() As Guid
    Get
      Return _mGID
    End Get
    Set(ByVal value As Guid)
      _mGID = value
    End Set
  End Property
  Private _mGID As Guid
  Public Property mSoundFile() As String
    Get
      Return _mSoundFile
    End Get
    Set(ByVal value As String)
      _mSoundFile = value
    End Set
  End Property
  Private _mSoundFile As String
  Public Property mRepeat() As Integer
    Get
      Return _mRepeat
    End Get
    Set(ByVal value As Integer)
      _mRepeat = value
    End Set
  End Property
  Private _mRepeat As Integer
  Public Sub New(ByVal pSoundFileName As String, ByVal pRepeat As Integer, ByVal pKey As Guid)
    mGID = pKey
    mSoundFile = pSoundFileName
    mRepeat = pRepeat
  End Sub
End Class
