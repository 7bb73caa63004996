''' <summary>
''' Pairs display text with a typed value for list binding, with the two constants naming the bound
''' properties. CompareTo orders by value. Numeric values compare as Doubles and others by their
''' ToString text, while the display text is ignored. The typed Equals reuses CompareTo, and
''' compareByText sorts by display text instead.
''' </summary>
Public Class ValueObject(Of T)
    Implements IComparable(Of ValueObject(Of T))
    ''' <summary>
    ''' Property names as strings, suited to a control's DisplayMember and ValueMember.
    ''' </summary>
    Public Const displayMemeber As String = "mText"
    Public Const valueMember As String = "mValue"
    Protected _text As String
    Overridable Property mText As String
        Set(value As String)
            _text = value
        End Set
        Get
            Return _text
        End Get
    End Property
    Protected _value As T
    Overridable Property mValue As T
        Set(value As T)
            _value = value
        End Set
        Get
            Return _value
        End Get
    End Property
    ''' <summary>
    ''' Only calls typed as ValueObject(Of T) reach this overload; items with equal values but
    ''' different text are equal.
    ''' </summary>
    Public Overloads Function Equals(pOther As ValueObject(Of T)) As Boolean
        Return CompareTo(pOther) = 0
    End Function
    Sub New()

    End Sub
    Sub New(pText As String, pValue As T)
        mText = pText
        mValue = pValue
    End Sub
    Public Overrides Function ToString() As String
        Return mText
    End Function

    Public Function CompareTo(pOther As ValueObject(Of T)) As Integer Implements IComparable(Of ValueObject(Of T)).CompareTo
        ' A Nothing argument sorts after this item.
        If (pOther Is Nothing) Then Return (-1)
        If (mValue Is Nothing AndAlso pOther.mValue Is Nothing) Then
            Return (0)
        ElseIf (IsNumeric(mValue) AndAlso IsNumeric(pOther.mValue)) Then
            ' Numeric values compare by their Double values.
            Return (Val(mValue).CompareTo(Val(pOther.mValue)))
        Else
            ' Non-numeric values compare as strings, so "a10" sorts before "a9"; a Nothing value
            ' sorts before any string.
            Return (String.Compare(If(mValue Is Nothing, Nothing, mValue.ToString), If(pOther.mValue Is Nothing, Nothing, pOther.mValue.ToString)))
        End If
    End Function
    Public Shared Function compareByText(x As ValueObject(Of T), y As ValueObject(Of T)) As Integer
        ' Fits a Comparison delegate, as in List.Sort(AddressOf compareByText); a Nothing item
        ' throws.
        Return String.Compare(x.mText, y.mText)
    End Function
    Public mUDData As String
End Class
