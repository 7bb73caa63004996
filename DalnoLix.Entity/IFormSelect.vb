' Selection dialog contract that exposes the chosen DataRow and a value.
Imports System.Data
Public Interface IFormSelect
    Sub showSelectDialog()
    ReadOnly Property mSelectRow As DataRow
    ReadOnly Property mSelectValue As Object
End Interface
