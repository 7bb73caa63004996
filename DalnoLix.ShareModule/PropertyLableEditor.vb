' Property-grid value editor that shows a value as label text: date text, a Boolean literal, or a
' number rounded to a fixed precision with an optional unit suffix appended. CreateEditor builds a
' new inner LabelX on each call from the unit and precision captured in the outer constructor.
Imports System.Drawing
Imports DevComponents.DotNetBar

Public Class PropertyLableEditor
    Inherits PropertyValueEditor
    Dim _Unit As String
    ''' <summary>
    ''' A negative precision turns numeric conversion off; only the two-argument constructor can
    ''' keep it negative.
    ''' </summary>
    Dim _Precision As Integer = -1
    Public Sub New(ByVal pUnit As String, ByVal pPrecision As Integer)
        _Unit = pUnit
        _Precision = pPrecision
    End Sub
    ''' <summary>
    ''' Defaults to no unit and precision 0, which does enable the numeric conversion path.
    ''' </summary>
    Public Sub New()
        _Unit = ""
        _Precision = 0
    End Sub
    ''' <summary>
    ''' Height is fixed at 20 for each editor created.
    ''' </summary>
    Public Overrides Function CreateEditor(ByVal propertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal targetObject As Object) As DevComponents.DotNetBar.IPropertyValueEditor
        Dim result As MyEditor = New MyEditor(_Unit, _Precision)
        result.Height = 20
        Return result
    End Function
    Private Class MyEditor
        Inherits LabelX
        Implements IPropertyValueEditor
        Private _Value As Object
        Dim _Unit As String
        Dim _Precision As Integer
#Region "IPropertyValueEditor Members"

        Event EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValueChanged
        Public Property EditValue() As Object Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValue
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
                ' Dates are tested first, then Booleans, so neither ever reaches the numeric path.
                If (Lorvinix.Helper.DateTimeHelper.isDateTime(_Value)) Then
                    Me.Text = Lorvinix.Helper.DateTimeHelper.getDateTimeText(_Value)
                ElseIf TypeOf value Is Boolean Then
                    ' IIf yields Boolean.TrueString or Boolean.FalseString, so a Boolean always
                    ' shows as the invariant True or False.
                    Me.Text = IIf(CBool(value), Boolean.TrueString, Boolean.FalseString)
                Else
                    If (_Precision >= 0) Then
                        If Lorvinix.Helper.NumericHelper.isNumeric(_Value, False) Then
                            ' On success the converted value replaces _Value, so the getter then
                            ' returns it rather than what was assigned; on failure the original
                            ' value is kept.
                            Dim mResult = Lorvinix.Helper.NumericHelper.getDecimalNumericWR(_Value, _Precision, True)
                            If (mResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess) Then
                                _Value = mResult.mValue
                            End If
                        End If
                    End If
                    ' Nothing shows an empty label; otherwise the unit is appended with no
                    ' separator, e.g. value 12 with unit kg and precision -1 shows 12kg.
                    If _Value Is Nothing Then
                        Me.Text = ""
                    ElseIf String.IsNullOrEmpty(_Unit) Then
                        Me.Text = _Value.ToString
                    Else
                        Me.Text = _Value.ToString & _Unit.ToString
                    End If
                End If
            End Set
        End Property

        Private Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        Public Overloads Property EditorFont() As System.Drawing.Font Implements DevComponents.DotNetBar.IPropertyValueEditor.EditorFont
            Get
                Return Font
            End Get
            Set(ByVal value As System.Drawing.Font)
                Font = value
            End Set
        End Property

        Public Sub FocusEditor() Implements DevComponents.DotNetBar.IPropertyValueEditor.FocusEditor
            MyBase.Focus()
        End Sub

        Public Overloads ReadOnly Property IsEditorFocused() As Boolean Implements DevComponents.DotNetBar.IPropertyValueEditor.IsEditorFocused
            Get
                Return Focused
            End Get
        End Property

#End Region
        Public Sub New(ByVal pUnit As String, ByVal pPrecision As Integer)
            _Unit = pUnit
            _Precision = pPrecision
        End Sub
    End Class
End Class
