''' <summary>
''' Memberless marker attribute, usable on any target, once per target, and inherited.
''' </summary>
<AttributeUsage(CType(-1, AttributeTargets), AllowMultiple:=False, Inherited:=True)>
Public Class IgnoreCopyAttribute
    Inherits System.Attribute
End Class
