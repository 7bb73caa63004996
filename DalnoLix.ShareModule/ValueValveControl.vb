' Suppresses repeated values and repeated executions per string key, with keys matched
' case-insensitively. ValueValveControl keeps each key's last value and the time the key last
' passed. A new or changed value passes at once, while an equal value passes only after the
' timeout; nulls follow the same rule through filterNull and the mIsNull mark. The String and
' Decimal subclasses fold arrays into one key and one value before calling filter, and
' ExecuteValveControl applies the timeout alone, with no value. None of these classes takes locks,
' and each recreates its dictionary on the next use after Dispose sets it to Nothing.
Imports System.Linq

Public Class ETValueValveControlEntity(Of T As IEquatable(Of T))
    ''' <summary>
    ''' Last value let through for a key; mValueTime records when the key last passed, not when the
    ''' value was first seen.
    ''' </summary>
    Public mValue As T
    ''' <summary>
    ''' True when the last value accepted was null, which a value type T cannot hold itself.
    ''' </summary>
    Public mIsNull As Boolean
    Public mValueTime As DateTime
    Public Sub New(pValue As T)
        mValue = pValue
        mValueTime = DateTime.Now
    End Sub
End Class
''' <summary>
''' 优化值，一定时间相同数据过滤
''' </summary>
Public Class ValueValveControl(Of T As IEquatable(Of T))
    Implements IDisposable
    Public mValueEntityDict As New Dictionary(Of String, ETValueValveControlEntity(Of T))(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' Handles null input for a key; an empty key gives unknown here, whereas filter lets it pass.
    ''' </summary>
    Protected Function filterNull(pKey As String, Optional pTimeoutSecond As Integer = 5) As Lorvinix.ShareModule.OKCancelResult
        If String.IsNullOrEmpty(pKey) Then
            Return Lorvinix.ShareModule.OKCancelResult.mUnknow
        End If
        ' Rebuilt here so the control keeps working after Dispose has set the dictionary to
        ' Nothing.
        If mValueEntityDict Is Nothing Then
            mValueEntityDict = New Dictionary(Of String, ETValueValveControlEntity(Of T))(StringComparer.OrdinalIgnoreCase)
        End If
        If Not mValueEntityDict.ContainsKey(pKey) Then
            ' Stores Nothing as the value, which for a value type T is its default, and marks it as null.
            mValueEntityDict.Add(pKey, New ETValueValveControlEntity(Of T)(Nothing) With {.mIsNull = True})
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Dim mLastEntity = mValueEntityDict.Item(pKey)
        ' Moving from a stored value to null passes and restarts the timer. The mIsNull mark
        ' tells a stored null from the default of a value type T.
        If Not mLastEntity.mIsNull AndAlso mLastEntity.mValue IsNot Nothing Then
            mLastEntity.mValue = Nothing
            mLastEntity.mIsNull = True
            mLastEntity.mValueTime = DateTime.Now
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        ' A null repeated after a null passes only once more than pTimeoutSecond seconds have
        ' passed since the last pass; with 5 seconds, a second null at 3 s is cancelled, and one
        ' at 6 s passes and restarts the timer.
        Dim mSpan = DateTime.Now.Subtract(mLastEntity.mValueTime)
        If mSpan.TotalSeconds > pTimeoutSecond Then
            mLastEntity.mValueTime = DateTime.Now
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Return Lorvinix.ShareModule.OKCancelResult.mCancel
    End Function

    ''' <summary>
    ''' Returns OK when the key is new, when the value differs from the stored one, or when the same
    ''' value last passed more than pTimeoutSecond seconds ago; otherwise returns cancel.
    ''' </summary>
    Public Overridable Function filter(pKey As String, pNewValue As T, Optional pTimeoutSecond As Integer = 5) As Lorvinix.ShareModule.OKCancelResult
        If String.IsNullOrEmpty(pKey) Then
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        ' For a value type T this test is never true, so Decimal nulls reach filterNull through
        ' the Decimal overload instead.
        If pNewValue Is Nothing Then
            Return filterNull(pKey, pTimeoutSecond)
        End If
        If mValueEntityDict Is Nothing Then
            mValueEntityDict = New Dictionary(Of String, ETValueValveControlEntity(Of T))(StringComparer.OrdinalIgnoreCase)
        End If
        If Not mValueEntityDict.ContainsKey(pKey) Then
            mValueEntityDict.Add(pKey, New ETValueValveControlEntity(Of T)(pNewValue))
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Dim mLastEntity = mValueEntityDict.Item(pKey)
        ' Any change, including a change from a stored null, is stored and passes at once, so 3
        ' followed by 4 passes both even a millisecond apart.
        If mLastEntity.mIsNull OrElse mLastEntity.mValue Is Nothing OrElse Not pNewValue.Equals(mLastEntity.mValue) Then
            mLastEntity.mValue = pNewValue
            mLastEntity.mIsNull = False
            mLastEntity.mValueTime = DateTime.Now
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        ' For an equal value with 5 seconds, 3 at 0 s passes, 3 at 2 s is cancelled, and 3 at 6 s
        ' passes and restarts the timer at 6 s.
        Dim mSpan = DateTime.Now.Subtract(mLastEntity.mValueTime)
        If mSpan.TotalSeconds > pTimeoutSecond Then
            mLastEntity.mValueTime = DateTime.Now
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Return Lorvinix.ShareModule.OKCancelResult.mCancel
    End Function

#Region "流控 IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' Clears and drops the dictionary; later filter calls rebuild an empty one, so
                ' every key starts fresh.
                If mValueEntityDict IsNot Nothing AndAlso mValueEntityDict.Count > 0 Then
                    mValueEntityDict.Clear()
                End If
            End If

            mValueEntityDict = Nothing
            disposedValue = True
        End If
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
Public Class StringValueValveControl
    Inherits ValueValveControl(Of String)
    ''' <summary>
    ''' Keys are joined with '-', so {"a","b"} becomes "a-b"; an empty or missing key array gives
    ''' unknown, and a null value array throws inside Select and comes back as an exception cancel.
    ''' </summary>
    Public Function filterList(pKeys As String(), pNewValues As String(), Optional pTimeoutSecond As Integer = 30) As Lorvinix.ShareModule.OKCancelResult
        If pKeys Is Nothing OrElse pKeys.Length <= 0 Then
            Return Lorvinix.ShareModule.OKCancelResult.mUnknow
        End If
        Try
            Dim mKey = String.Join("-", pKeys)
            ' Each value is written with its length in front and a null element as "~", so
            ' {"1","23"} and {"12","3"} give different text and count as different values.
            Dim mNewValue = String.Concat(pNewValues.Select(Function(v) If(v Is Nothing, "~", v.Length.ToString() & ":" & v)))
            Return filter(mKey, mNewValue, pTimeoutSecond)
        Catch ex As Exception
            Return Lorvinix.ShareModule.OKCancelResult.createExceptionCancel("Value valve control exception", ex)
        End Try
    End Function
End Class
''' <summary>
''' Compares lists by their sum while still letting through any change in the list itself.
''' </summary>
Public Class DecimalValueValveControl
    Inherits ValueValveControl(Of Decimal)
    ''' <summary>
    ''' The last list that filterList took for each key.
    ''' </summary>
    Private mLastListDict As New Dictionary(Of String, Decimal?())(StringComparer.OrdinalIgnoreCase)
    Public Function filterList(pKeys As String(), pNewValues As Decimal?(), Optional pTimeoutSecond As Integer = 30) As Lorvinix.ShareModule.OKCancelResult
        If pKeys Is Nothing OrElse pKeys.Length <= 0 Then
            Return Lorvinix.ShareModule.OKCancelResult.mUnknow
        End If
        Try
            Dim mKey = String.Join("-", pKeys)
            ' Enumerable.Sum over nullable decimals skips nulls and returns 0 when all are null,
            ' so filterList always passes a value.
            Dim mNewValue As Decimal? = pNewValues.Sum()
            ' A list unlike the key's last one passes as a change even when its sum is the same,
            ' e.g. {2, 1} after {1, 2} or {1, 0} after {1, Nothing}.
            Dim mLastList As Decimal?() = Nothing
            ' Dropping the key's entry makes filter treat the key as new and return OK; the first
            ' list for a key has no stored list, so its sum alone decides.
            If mLastListDict.TryGetValue(mKey, mLastList) AndAlso Not mLastList.SequenceEqual(pNewValues) AndAlso mValueEntityDict IsNot Nothing Then
                mValueEntityDict.Remove(mKey)
            End If
            ' A copy is stored, so later changes to the caller's array do not alter the next
            ' comparison.
            mLastListDict(mKey) = CType(pNewValues.Clone(), Decimal?())
            Return filter(mKey, mNewValue, pTimeoutSecond)
        Catch ex As Exception
            Return Lorvinix.ShareModule.OKCancelResult.createExceptionCancel("Value valve control exception", ex)
        End Try
    End Function
    ''' <summary>
    ''' Takes nullable input: Nothing goes to filterNull, and a value goes to the base filter.
    ''' </summary>
    Public Overloads Function filter(pKey As String, pNewValue As Decimal?, Optional pTimeoutSecond As Integer = 5) As Lorvinix.ShareModule.OKCancelResult
        If Not pNewValue.HasValue Then
            Return filterNull(pKey, pTimeoutSecond)
        End If
        Return MyBase.filter(pKey, pNewValue.Value, pTimeoutSecond)
    End Function
End Class
''' <summary>
''' 执行避免过快，相同对象只能执行一次
''' </summary>
Public Class ExecuteValveControl
    Implements IDisposable
    ''' <summary>
    ''' Time each key last passed, with keys matched case-insensitively.
    ''' </summary>
    Public mValueEntityDict As New Dictionary(Of String, DateTime)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Per-key throttle: with pTimeoutSecond 10, calls at 0, 4 and 11 seconds give OK, cancel and
    ''' OK; a cancelled call does not move the stored time, and an empty key gives unknown.
    ''' </summary>
    Public Overridable Function filter(pKey As String, pTimeoutSecond As Integer) As Lorvinix.ShareModule.OKCancelResult
        If String.IsNullOrEmpty(pKey) Then
            Return Lorvinix.ShareModule.OKCancelResult.mUnknow
        End If
        If mValueEntityDict Is Nothing Then
            mValueEntityDict = New Dictionary(Of String, DateTime)(StringComparer.OrdinalIgnoreCase)
        End If
        If Not mValueEntityDict.ContainsKey(pKey) Then
            mValueEntityDict.Add(pKey, DateTime.Now)
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Dim mNow = mValueEntityDict.Item(pKey)
        Dim mSpan = DateTime.Now.Subtract(mNow)
        If mSpan.TotalSeconds > pTimeoutSecond Then
            mValueEntityDict(pKey) = DateTime.Now
            Return Lorvinix.ShareModule.OKCancelResult.mOK
        End If
        Return Lorvinix.ShareModule.OKCancelResult.mCancel
    End Function

#Region "流控 IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Clears and drops the dictionary; filter rebuilds it on the next call.
        If Not disposedValue Then
            If disposing Then
                If mValueEntityDict IsNot Nothing AndAlso mValueEntityDict.Count > 0 Then
                    mValueEntityDict.Clear()
                End If
            End If

            mValueEntityDict = Nothing
            disposedValue = True
        End If
    End Sub

    ' 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
