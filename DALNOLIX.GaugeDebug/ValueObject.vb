''' <summary>
''' 下拉List数据，通用类
''' </summary>
Public Class ValueObject
    Implements IComparable
    ''' <summary>
    ''' Property names as strings, for binding a list control's display and value members.
    ''' </summary>
    Public Const displayMemeber As String = "text"
    Public Const valueMember As String = "theValue"

#Region "field"
    Private m_text As String
    Private m_value As Object
#End Region

#Region "property"

    Public Property text() As String
        Get
            Return Me.m_text
        End Get
        Set(ByVal value As String)
            Me.m_text = value
        End Set
    End Property

    Public Property theValue() As Object
        Get
            Return Me.m_value
        End Get
        Set(ByVal value As Object)
            Me.m_value = value
        End Set
    End Property

    ''' <summary>
    ''' Delegates to CompareTo, so equality looks only at theValue and ignores text; two items with
    ''' Nothing values are equal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Return (Me.CompareTo(obj) = 0)
    End Function

    ''' <summary>
    ''' Keeps hashing in step with Equals: numeric values hash through Val, so the string "1" and
    ''' the integer 1 hash alike, just as CompareTo treats them as equal.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        If Me.theValue Is Nothing Then Return 0
        If IsNumeric(Me.theValue) Then Return Val(Me.theValue).GetHashCode()
        Return StringComparer.CurrentCulture.GetHashCode(Me.theValue.ToString())
    End Function
#End Region '"property"

#Region "constructor"
    Public Sub New(ByVal text1 As String, ByVal value1 As Object)
        Me.text = text1
        Me.theValue = value1
    End Sub
#End Region 'constructor

#Region "Member"

    ''' <summary>
    ''' Nothing and non-ValueObject arguments both return -1; among ValueObjects, a Nothing value
    ''' sorts first.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If obj Is Nothing Then Return -1
        If TypeOf obj Is ValueObject Then
            Dim o As ValueObject = obj
            If Me.theValue Is Nothing AndAlso o.theValue Is Nothing Then Return 0
            If Me.theValue Is Nothing Then Return -1
            If o.theValue Is Nothing Then Return 1
            ' Comparing numerically keeps "9" before "10", which plain string order would reverse.
            If IsNumeric(Me.theValue) AndAlso IsNumeric(o.theValue) Then
                ' The numeric values are compared directly, so 1.4 against 1 gives a
                ' positive result, not equal.
                Return Val(Me.theValue).CompareTo(Val(o.theValue))
            Else
                ' String.CompareTo is culture-sensitive, so the sort order depends on the current
                ' culture.
                Return Me.theValue.ToString.CompareTo(o.theValue.ToString())
            End If
        End If
        Return -1
    End Function
#End Region '"Member"

#Region "overide"
    ''' <summary>
    ''' Returns the label, so a list that calls ToString shows the text and not the value.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.text
    End Function
#End Region 'overide

End Class
