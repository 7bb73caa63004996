' Adds editing of the info text to the result base: appending or prepending to mInfo, with or
' without a CRLF, and building a second text, mSubListInfo, one line at a time. Each info method
' returns the same instance so calls can be chained. Each one also treats an empty mInfo as a
' plain assignment, so no stray line break appears at either end.
Imports Newtonsoft.Json
Namespace Lorvinix.ShareModule
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public MustInherit Class InfoResultBase(Of TResult, TStatus, TValue)
    Inherits FunctionResultBase(Of TResult, TStatus, TValue)
    Sub New()

    End Sub
    Sub New(pResult As TResult)
        MyBase.New(pResult)
    End Sub
    Sub New(pResult As TResult, pValue As TValue)
        MyBase.New(pResult, pValue)
    End Sub
    Sub New(pResult As TResult, pInfo As String)
        MyBase.New(pResult, pInfo)
    End Sub

    Public Overridable Function appendInfo(pInfo As String) As InfoResultBase(Of TResult, TStatus, TValue)
        If String.IsNullOrEmpty(mInfo) Then
            mInfo = pInfo
        Else
            mInfo &= pInfo
        End If
        Return Me
    End Function
    ''' <summary>
    ''' Example: with mInfo "A", appendInfoLine("B") gives "A" CRLF "B"; on an empty mInfo it gives
    ''' just "B".
    ''' </summary>
    Public Overridable Function appendInfoLine(pInfo As String) As InfoResultBase(Of TResult, TStatus, TValue)
        If String.IsNullOrEmpty(mInfo) Then
            mInfo = pInfo
        Else
            mInfo = mInfo & vbCrLf & pInfo
        End If
        Return Me
    End Function
    Public Overridable Function insertInfo(pInfo As String) As InfoResultBase(Of TResult, TStatus, TValue)
        If String.IsNullOrEmpty(mInfo) Then
            mInfo = pInfo
        Else
            mInfo = pInfo & mInfo
        End If
        Return Me
    End Function
    Public Overridable Function insertInfoLine(pInfo As String) As InfoResultBase(Of TResult, TStatus, TValue)
        If String.IsNullOrEmpty(mInfo) Then
            mInfo = pInfo
        Else
            mInfo = pInfo & vbCrLf & mInfo
        End If
        Return Me
    End Function
    Public Function getSelf() As InfoResultBase(Of TResult, TStatus, TValue)
        Return Me
    End Function

    ''' <summary>
    ''' A CRLF is added only when the current text doesn't already end with one, so lines added
    ''' after insertSubListInfoLine aren't double-spaced.
    ''' </summary>
    Public Overridable Sub appendSubListInfoLine(pInfo As String)

        If String.IsNullOrEmpty(mSubListInfo) Then
            mSubListInfo = pInfo
        Else
            If mSubListInfo.EndsWith(vbCrLf) Then
                mSubListInfo = mSubListInfo & pInfo
            Else
                mSubListInfo = mSubListInfo & vbCrLf & pInfo
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty pInfo is ignored, and a CRLF is added after pInfo unless it already ends with one.
    ''' On an empty list, inserting "X" leaves "X" CRLF, and a following appendSubListInfoLine("Y")
    ''' gives "X" CRLF "Y".
    ''' </summary>
    Public Overridable Sub insertSubListInfoLine(pInfo As String)
        If Not String.IsNullOrEmpty(pInfo) Then
            If pInfo.EndsWith(vbCrLf) Then
                mSubListInfo = pInfo & mSubListInfo
            Else
                mSubListInfo = pInfo & vbCrLf & mSubListInfo
            End If
        End If
    End Sub
End Class
End Namespace
