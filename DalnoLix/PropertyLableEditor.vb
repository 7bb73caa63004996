''' <summary>
''' Supplies a DotNetBar property-grid editor that shows a value as read-only label text, with
''' optional rounding and a unit suffix. The outer class keeps the unit and precision and passes
''' them into each MyEditor it creates, and the inner class keeps its own copies. Both constructors
''' overwrite the -1 field initializer, and the parameterless one means no unit and precision 0.
''' </summary>
Public Class PropertyLableEditor
	Inherits DevComponents.DotNetBar.PropertyValueEditor
	Private _Unit As String
	''' <summary>
	''' A negative pPrecision turns rounding off in the editor.
	''' </summary>
	Public Sub New(ByVal pUnit As String, ByVal pPrecision As Integer)
		MyBase.New()
		_Unit = pUnit
		_Precision = pPrecision
	End Sub
	Public Sub New()
		MyBase.New()
		_Unit = ""
		_Precision = 0
	End Sub

	Private _Precision As Integer = -1
	Public Overrides Function CreateEditor(ByVal propertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal targetObject As Object) As DevComponents.DotNetBar.IPropertyValueEditor
		Dim ed As New MyEditor(_Unit, _Precision)

		' The height is fixed at 20 so the cell has a defined size when the grid sizes items
		' automatically.
		ed.Height = 20
		' editor control must be initialized as it will fill available property grid item cell area by default
		' when Automatic Item Height is enabled

		Return ed
	End Function

	Private Class MyEditor : Inherits DevComponents.DotNetBar.LabelX
		Implements DevComponents.DotNetBar.IPropertyValueEditor

		#Region " IPropertyValueEditor Implementation "
		Public Property EditValue() As Object Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValue
			Get
				Return _Value
			End Get
			Set(ByVal value As Object)
				_Value = value
				' Only Double values are rounded, and only when the precision is 0 or more. For
				' example, 3.14159 with precision 2 and unit "m" displays as "3.14m".
				If _Precision >= 0 Then
					If TypeOf _Value Is Double Then
						_Value = Math.Round(_Value, _Precision)
					ElseIf TypeOf _Value Is Double? Then
						_Value = Math.Round(CType(_Value, Double?).GetValueOrDefault(0), _Precision)
					End If
				End If
				' Nothing shows as empty text. Other types, such as Integer or String, are shown
				' through ToString without rounding.
				If _Value Is Nothing Then
					Me.Text = ""
				ElseIf String.IsNullOrEmpty(_Unit) Then
					Me.Text = _Value.ToString()
				Else
					' The unit is appended directly, with no separating space.
					Me.Text = _Value.ToString + _Unit.ToString
				End If
			End Set
		End Property

		Public Event EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValueChanged

		Private Sub OnEditValueChanged(ByVal e As System.EventArgs)
			RaiseEvent EditValueChanged(Me, e)
		End Sub

		Public Property EditorFont() As Font Implements DevComponents.DotNetBar.IPropertyValueEditor.EditorFont
			Get
				Return Me.Font
			End Get
			Set(ByVal value As Font)
				Me.Font = value
			End Set
		End Property

		Public Sub FocusEditor() Implements DevComponents.DotNetBar.IPropertyValueEditor.FocusEditor
			Focus()
		End Sub

		Public ReadOnly Property IsEditorFocused() As Boolean Implements DevComponents.DotNetBar.IPropertyValueEditor.IsEditorFocused
			Get
				Return Focused
			End Get
		End Property
		#End Region

		''' <summary>
		''' Unit and precision are copied from the outer editor at creation, so later changes to the
		''' outer class do not affect editors already created.
		''' </summary>
		Public Sub New(ByVal pUnit As String, ByVal pPrecision As Integer)
			MyBase.New()
			_Unit = pUnit
			_Precision = pPrecision
		End Sub

		Private _Value As Object
		Private _Unit As String
		Private _Precision As Integer
	End Class

End Class
