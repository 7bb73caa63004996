' Supplies a DotNetBar property-grid editor for a Boolean property. CreateEditor builds a
' fill-docked label that stores the value and raises EditValueChanged whenever it is clicked.
' Clicking leaves the stored value as it was, so any toggling is up to subscribers of that event.
' The label shows the same fixed text whatever value is assigned.
Imports DevComponents.DotNetBar

Public Class PropertyCheckBoxEditor
	Inherits DevComponents.DotNetBar.PropertyValueEditor
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' A new editor is created for each call, so each grid cell gets its own instance and value.
	''' </summary>
	Public Overrides Function CreateEditor(ByVal propertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal targetObject As Object) As DevComponents.DotNetBar.IPropertyValueEditor
		Dim ed As New MyEditor

		ed.Dock = DockStyle.Fill
		' editor control must be initialized as it will fill available property grid item cell area by default
		' when Automatic Item Height is enabled

		Return ed
	End Function

	Private Class MyEditor : Inherits DevComponents.DotNetBar.LabelX
		Implements DevComponents.DotNetBar.IPropertyValueEditor
		Private _Value As Boolean

		''' <summary>
		''' The base click handling runs first, and then listeners are notified.
		''' </summary>
		Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
			MyBase.OnClick(e)
			OnEditValueChanged(e)
		End Sub

		Private Sub OnEditValueChanged(ByVal e As System.EventArgs)
			RaiseEvent EditValueChanged(Me, e)
		End Sub

#Region " IPropertyValueEditor Implementation "
		Public Property EditValue() As Object Implements IPropertyValueEditor.EditValue
			Get
				Return _Value
			End Get
			Set(ByVal value As Object)
				' The value is converted with CType, so Nothing becomes False; the displayed text
				' does not differ between True and False.
				_Value = CType(value, Boolean)
				Me.Text = "启用"
			End Set
		End Property

		Public Sub FocusEditor() Implements IPropertyValueEditor.FocusEditor
			Focus()
		End Sub

		''' <summary>
		''' This simply reports the label's own Control.Focused state.
		''' </summary>
		Public ReadOnly Property IsEditorFocused() As Boolean Implements IPropertyValueEditor.IsEditorFocused
			Get
				Return Focused
			End Get
		End Property

		Public Event EditValueChanged As System.EventHandler Implements IPropertyValueEditor.EditValueChanged

		Public Property EditorFont() As System.Drawing.Font Implements IPropertyValueEditor.EditorFont
			Get
				Return Me.Font
			End Get
			Set(ByVal value As System.Drawing.Font)
				Me.Font = value
			End Set
		End Property
#End Region
	End Class
End Class
