' Pairs a display text with a value of type T, shows the text through ToString, and orders objects
' by value through CompareTo, while compareByText orders them by text instead. The non-generic
' ValueObject fixes T to Object and adds text and theValue properties over mText and mValue.
Namespace Lorvinix.ShareModule
Public Class ValueObject
    Inherits ValueObject(Of Object)
    Public Property text As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
        End Set
    End Property
    Public Property theValue As Object
        Get
            Return mValue
        End Get
        Set(value As Object)
            mValue = value
        End Set
    End Property
    Sub New(text1 As String, value1 As Object)
        MyBase.New(text1, value1)
    End Sub
End Class
Public Class ValueObject(Of T)
    Implements IComparable(Of ValueObject(Of T))
    ''' <summary>
    ''' Hold the names of the mText and mValue properties, for code that picks members by name.
    ''' </summary>
    Public Const displayMemeber As String = "mText"
    Public Const valueMember As String = "mValue"
    Protected _text As String
    Public Overridable Property mText As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
        End Set
    End Property

    Protected _value As T
    Public Overridable Property mValue() As T

        Get
            Return _value
        End Get

        Set(value As T)
            _value = value
        End Set

    End Property
    Public mUDData As String

    ''' <summary>
    ''' Returns True when CompareTo gives 0, so the texts are ignored and a Nothing pOther gives
    ''' False. This overload doesn't override Object.Equals, so calls made through Object still
    ''' compare references.
    ''' </summary>
    Public Overloads Function Equals(pOther As ValueObject(Of T)) As Boolean
        Return If(Me.CompareTo(pOther) = 0, True, False)
    End Function

    Public Sub New()

    End Sub
    Public Sub New(pText As String, pValue As T)
        mText = pText
        mValue = pValue
    End Sub
    Public Overrides Function ToString() As String
        Return mText
    End Function


    ''' <summary>
    ''' Numeric pairs compare by their Val values, so 1.4 against 1 is greater, not equal. Other
    ''' pairs compare by ToString. A Nothing pOther gives -1.
    ''' </summary>
    Public Function CompareTo(pOther As ValueObject(Of T)) As Integer Implements System.IComparable(Of ValueObject(Of T)).CompareTo
        If pOther IsNot Nothing Then
            If mValue Is Nothing AndAlso pOther.mValue Is Nothing Then
                Return 0
            ElseIf mValue Is Nothing Then
                Return -1
            ElseIf pOther.mValue Is Nothing Then
                Return 1
            Else
                ' Example: the values "10" and "9" are both numeric, so 10 sorts after 9, whereas
                ' a string comparison would put "10" first.
                If IsNumeric(mValue) AndAlso IsNumeric(pOther.mValue) Then
                    Return Val(mValue).CompareTo(Val(pOther.mValue))
                Else
                    Return mValue.ToString.CompareTo(pOther.mValue.ToString)
                End If
            End If
        Else
            Return -1
        End If

    End Function
    Public Shared Function compareByText(x As ValueObject(Of T), y As ValueObject(Of T)) As Integer
        ' x and y must not be Nothing; String.Compare is culture-sensitive and sorts a Nothing
        ' text before any other.
        Return String.Compare(x.mText, y.mText)
    End Function
End Class
End Namespace
