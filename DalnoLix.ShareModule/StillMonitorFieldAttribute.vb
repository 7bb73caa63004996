''' <summary>
''' Attribute for fields and properties that carries a name, a default checked flag (False unless
''' given) and a default wave value (1 unless given). Each longer constructor chains to the next
''' shorter one, then sets one more value.
''' </summary>
<AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
Public Class StillMonitorFieldAttribute
    Inherits Attribute

    Public mName As String
    Public mDefaultChecked As Boolean = False
    Public mDefaultWaveValue As Double = 1

    Public Sub New(pName As String)
        mName = pName

    End Sub
    Public Sub New(pName As String, pDefaultChekced As Boolean)
        Me.New(pName)
        mDefaultChecked = pDefaultChekced

    End Sub
    Public Sub New(pName As String, pDefaultChekced As Boolean, pDefaultWaveValue As Double)
        Me.New(pName, pDefaultChekced)
        mDefaultWaveValue = pDefaultWaveValue

    End Sub
End Class
