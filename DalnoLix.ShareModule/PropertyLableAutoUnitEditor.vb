' Property-grid value editor that shows a value as read-only label text formatted through the
' shared unit manager. The outer class captures a unit class and the UnitManagerBase singleton.
' Each CreateEditor call hands both to a new inner LabelX, and setting EditValue on that label
' reformats its text.
Imports DevComponents.DotNetBar
Imports DalnoLix.Contracts.Base

''' <summary>
''' 单位变换以后的文本输出
''' </summary>
Public Class PropertyLableAutoUnitEditor
    Inherits PropertyValueEditor

    Private _UnitManager As IUnitManager
    Private _UnitClass As EMUnitClass

    Public Sub New(pUnit As EMUnitClass)
        _UnitClass = pUnit
        _UnitManager = UnitManagerBase.singleton
    End Sub

    ''' <summary>
    ''' Without an argument the general unit class 通用 is used.
    ''' </summary>
    Public Sub New()
        _UnitClass = EMUnitClass.通用
        _UnitManager = UnitManagerBase.singleton
    End Sub

    ''' <summary>
    ''' A fresh label 20 pixels high is built on every call, carrying the unit class and manager
    ''' captured at construction.
    ''' </summary>
    Public Overrides Function CreateEditor(propertyDescriptor As System.ComponentModel.PropertyDescriptor, targetObject As Object) As IPropertyValueEditor
        Return New MyEditor(_UnitClass, _UnitManager) With {
            .Height = 20
        }
    End Function
    Private Class MyEditor
        Inherits LabelX
        Implements IPropertyValueEditor
        Private _Value As Object

        Public Event EditValueChanged As EventHandler Implements IPropertyValueEditor.EditValueChanged

        Private _UnitManager As IUnitManager
        Private _UnitClass As EMUnitClass

        Public Sub New(pUnit As EMUnitClass, pUnitManager As IUnitManager)
            _UnitClass = pUnit
            _UnitManager = pUnitManager
        End Sub

        Public Overloads Property EditValue As Object Implements IPropertyValueEditor.EditValue
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
                ' Stores the raw value for the getter and shows the formatByUnitClass output; the
                ' getter still returns the unformatted value.
                Me.Text = _UnitManager.formatByUnitClass(_UnitClass, _Value, False, -1)
            End Set
        End Property

        Private Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

#Region "IPropertyValueEditor Members"

        Public Overloads Property EditorFont() As System.Drawing.Font Implements IPropertyValueEditor.EditorFont
            Get
                Return Font
            End Get
            Set(ByVal value As System.Drawing.Font)
                Font = value
            End Set
        End Property

        ''' <summary>
        ''' FocusEditor and IsEditorFocused simply map to the label's own Focus and Focused.
        ''' </summary>
        Public Sub FocusEditor() Implements IPropertyValueEditor.FocusEditor
            MyBase.Focus()
        End Sub

        Public Overloads ReadOnly Property IsEditorFocused() As Boolean Implements IPropertyValueEditor.IsEditorFocused
            Get
                Return Focused
            End Get
        End Property

#End Region
    End Class
End Class
