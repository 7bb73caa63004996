''' <summary>
''' Pairs a display text with a value for list binding; the displayMemeber and valueMember constants
''' name the bound properties. Equality and ordering go by the value only: Nothing sorts before any
''' value, two values that IsNumeric accepts compare as Doubles through Val, so "10" and 9 give 10
''' &gt; 9, and any other pair compares by ToString in current-culture order. A Nothing argument
''' compares as -1, and so does a non-ValueObject one in the non-generic class. GetHashCode keeps
''' the same numeric-or-text split. The generic form repeats the rules, adds the mUDData string, and
''' compareByText orders by display text.
''' </summary>
Public Class ValueObject
    Implements IComparable

    Public Const displayMemeber As String = "text" ' 显示的列
    Public Const valueMember As String = "theValue" '对应的值

    Public Property text As String
    Public Property theValue As Object ' 返回值,Nothing 则表示为分类

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return Me.CompareTo(obj) = 0
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Consistent with Equals: numeric values hash as numbers, others by their text.
        If Me.theValue Is Nothing Then Return 0
        If IsNumeric(Me.theValue) Then Return Val(Me.theValue).GetHashCode()
        Return StringComparer.CurrentCulture.GetHashCode(Me.theValue.ToString)
    End Function

    Public Sub New(ByVal text As String, ByVal value As Object)
        Me.text = text
        Me.theValue = value
    End Sub

    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        If obj Is Nothing Then Return -1
        If TypeOf obj Is ValueObject Then
            Dim tempObj As ValueObject = DirectCast(obj, ValueObject)
            If Me.theValue Is Nothing AndAlso tempObj.theValue Is Nothing Then Return 0
            If Me.theValue Is Nothing Then Return -1
            If tempObj.theValue Is Nothing Then Return 1

            If IsNumeric(Me.theValue) AndAlso IsNumeric(tempObj.theValue) Then
                Return Val(Me.theValue).CompareTo(Val(tempObj.theValue))
            Else
                Return Me.theValue.ToString.CompareTo(tempObj.theValue.ToString)
            End If

        Else
            Return -1
        End If
    End Function

    Public Overrides Function ToString() As String
        Return Me.text
    End Function

End Class

Public Class ValueObject(Of T)
    Implements IComparable(Of ValueObject(Of T))

    Public Const displayMemeber As String = "mText" ' 显示的列
    Public Const valueMember As String = "mValue" '对应的值

    Protected _text As String
    Protected _value As T

    Public mUDData As String

    Public Overridable Property mText() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    Public Overridable Property mValue() As T
        Get
            Return _value
        End Get
        Set(ByVal value As T)
            _value = value
        End Set
    End Property


    Public Function Equals(ByVal pOther As ValueObject(Of T)) As Boolean
        Return Me.CompareTo(pOther) = 0
    End Function

    Public Sub New()

    End Sub

    Public Sub New(ByVal pText As String, ByVal pValue As T)
        Me.mText = pText
        Me.mValue = pValue
    End Sub

    Public Overrides Function ToString() As String
        Return Me.mText
    End Function

    Public Function CompareTo(ByVal pOther As ValueObject(Of T)) As Integer Implements IComparable(Of ValueObject(Of T)).CompareTo
        If pOther Is Nothing Then
            Return -1
        End If


        If Me.mValue Is Nothing AndAlso pOther.mValue Is Nothing Then Return 0
        If Me.mValue Is Nothing Then Return -1
        If pOther.mValue Is Nothing Then Return 1

        If IsNumeric(Me.mValue) AndAlso IsNumeric(pOther.mValue) Then
            Return Val(Me.mValue).CompareTo(Val(pOther.mValue))
        Else
            Return Me.mValue.ToString.CompareTo(pOther.mValue.ToString)
        End If


    End Function

    Public Shared Function compareByText(ByVal x As ValueObject(Of T), ByVal y As ValueObject(Of T)) As Integer
        Return String.Compare(x.mText, y.mText)
    End Function
End Class
