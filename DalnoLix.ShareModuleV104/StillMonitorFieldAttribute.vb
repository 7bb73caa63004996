''' <summary>
''' Attribute for properties or fields that carries a name, a default checked flag (False) and a
''' default wave value (1.0). The three constructors chain, and each one sets one more value. For
''' example, New StillMonitorFieldAttribute("x", True) keeps the wave value at 1.0.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)> _
Public Class StillMonitorFieldAttribute
    Inherits Attribute
    ''' <summary>
    ''' 静置，存储参数的时候取名字的时候需要用到
    ''' </summary>
    ''' <remarks>目标单位SMTUnitENTStill</remarks>
    Public mName As String
    Public mDefaultChecked As Boolean = False
    Public mDefaultWaveValue As Double = 1.0
    Public Sub New(ByVal pName As String)
        mName = pName
    End Sub
    Public Sub New(ByVal pName As String, ByVal pDefaultChekced As Boolean)
        Me.New(pName)
        mDefaultChecked = pDefaultChekced
    End Sub
    Public Sub New(ByVal pName As String, ByVal pDefaultChekced As Boolean, ByVal pDefaultWaveValue As Double)

        Me.New(pName, pDefaultChekced)
        mDefaultWaveValue = pDefaultWaveValue
    End Sub

End Class
