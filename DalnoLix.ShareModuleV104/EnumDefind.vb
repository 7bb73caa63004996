''' <summary>
''' Empty class used as the type argument of SRDescription attributes on enums.
''' </summary>
Public Class EnumDefind
End Class
