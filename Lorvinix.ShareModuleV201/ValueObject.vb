' Pairs display text with a value for list binding: displayMemeber and valueMember name the text
' and value properties, and ToString returns the text. Both ValueObject types order and equate
' items by value only. When both values pass the Visual Basic IsNumeric test they compare as Val
' doubles; otherwise they compare by culture-sensitive ToString text, with Nothing sorting first.
' TwoValue is a plain pair of values of the same type.
Imports System.Security.Cryptography
''' <summary>
''' 值对象类
''' </summary>
Public Class TwoValue(Of T)
    Public mFirstValue As T
    Public mSecondValue As T

    Public Sub New(ByVal pFirstValue As T, ByVal pSecondValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
    End Sub

End Class

''' <summary>
''' 值对象类
''' </summary>
Public Class ValueObject
    Implements IComparable

    ''' <summary>
    ''' 显示成员 
    ''' </summary>
    ''' <remarks></remarks>
    Public Const displayMemeber As String = "text"

    ''' <summary>
    ''' 值成员
    ''' </summary>
    ''' <remarks></remarks>
    Public Const valueMember As String = "theValue"

    Private m_text As String ' 对象显示的文本
    Private m_value As Object ' 实际的值

    Public Property text() As String
        Get
            Return m_text
        End Get
        Set(ByVal Value As String)
            m_text = Value
        End Set
    End Property

    Public Property theValue() As Object
        Get
            Return m_value
        End Get
        Set(ByVal Value As Object)
            m_value = Value
        End Set
    End Property

    ''' <summary>
    ''' Equality means CompareTo returns 0, so anything that is not a ValueObject is unequal, and
    ''' two items with different text but equal values are equal.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim result As Boolean = CompareTo(obj) = 0
        Equals = result
    End Function

    ''' <summary>
    ''' Hashes follow CompareTo's grouping so that equal items hash alike: "1.0" and 1 both have Val
    ''' 1 and the same hash, and text values use the current culture, as String.Compare does.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        If theValue Is Nothing Then Return 0
        If IsNumeric(theValue) Then Return Val(theValue).GetHashCode()
        Return StringComparer.CurrentCulture.GetHashCode(theValue.ToString())
    End Function

    Public Sub New(ByVal text1 As String, ByVal value1 As Object)
        Me.text = text1
        theValue = value1
    End Sub

    ''' <summary>
    ''' Nothing, or anything that is not a ValueObject, gives -1, and two Nothing values are
    ''' equal. Numeric values compare by their Val values, so 1.2 against 1.0 is greater, not
    ''' equal. Other values compare by their ToString
    ''' text.
    ''' </summary>
    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo

        If obj Is Nothing Then
            Return -1
        End If

        If TypeOf obj Is ValueObject Then
            Dim s As ValueObject
            s = DirectCast(obj, ValueObject)
            ' When only one side is Nothing, IsNumeric fails and String.Compare puts the Nothing
            ' side first.
            If theValue Is Nothing AndAlso s.theValue Is Nothing Then
                Return 0
            Else
                If (IsNumeric(theValue)) AndAlso IsNumeric(s.theValue) Then
                    ' Because the comparison is numeric, "10" sorts after "9"; a text comparison
                    ' would put it before.
                    CompareTo = Val(theValue).CompareTo(Val(s.theValue))
                Else
                    CompareTo = String.Compare(If(theValue Is Nothing, Nothing, theValue.ToString()), If(s.theValue Is Nothing, Nothing, s.theValue.ToString()))
                End If
            End If
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Returning the text lets a list without a display member still show the caption.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return text
    End Function

End Class
''' <summary>
''' TextBox值对象
''' </summary>
''' <typeparam name="T"></typeparam>
''' <remarks></remarks>
Public Class ValueObject(Of T)
    Implements IComparable(Of ValueObject(Of T))

    ''' <summary>
    ''' 显示成员 
    ''' </summary>
    ''' <remarks></remarks>
    Public Const displayMemeber As String = "mText"

    ''' <summary>
    ''' 值成员
    ''' </summary>
    ''' <remarks></remarks>
    Public Const valueMember As String = "mValue"

    Protected _text As String ' 对象显示的文本
    Protected _value As T ' 实际的值
    Public mUDData As String

    Public Overridable Property mText As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Public Overridable Property mValue As T
        Get
            Return _value
        End Get
        Set(ByVal Value As T)
            _value = Value
        End Set
    End Property


    '对象定义，必须的
    Public Overloads Function Equals(ByVal pOther As ValueObject(Of T)) As Boolean
        ' Only this typed overload compares by value; calls through Object, such as those made by
        ' hash-based collections, use the inherited reference Equals.
        Return CompareTo(pOther) = 0
    End Function


    Public Sub New()
    End Sub

    Public Sub New(ByVal pText As String, ByVal pValue As T)
        mText = pText
        mValue = pValue
    End Sub

    Public Overrides Function ToString() As String
        Return mText
    End Function

    ''' <summary>
    ''' 比较值对象
    ''' </summary>
    ''' <param name="pOther"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function CompareTo(ByVal pOther As ValueObject(Of T)) As Integer Implements IComparable(Of ValueObject(Of T)).CompareTo
        ' Same rules as the non-generic CompareTo: numeric values by their Val values,
        ' others by ToString text, and a Nothing argument gives -1.
        If pOther IsNot Nothing Then
            If mValue Is Nothing AndAlso pOther.mValue Is Nothing Then
                Return 0
            Else
                ' IsNumeric checks each boxed value, so when T is String, numeric text still
                ' compares numerically.
                If IsNumeric(mValue) AndAlso IsNumeric(pOther.mValue) Then
                    CompareTo = Val(mValue).CompareTo(Val(pOther.mValue))
                Else
                    CompareTo = String.Compare(If(mValue Is Nothing, Nothing, mValue.ToString()), If(pOther.mValue Is Nothing, Nothing, pOther.mValue.ToString()))
                End If
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Orders by caption rather than value, using a culture-sensitive comparison. Its signature
    ''' fits Comparison(Of ValueObject(Of T)) for List.Sort, and a Nothing item throws.
    ''' </summary>
    Public Shared Function compareByText(ByVal x As ValueObject(Of T), ByVal y As ValueObject(Of T)) As Integer
        Return String.Compare(x.mText, y.mText)
    End Function

End Class
