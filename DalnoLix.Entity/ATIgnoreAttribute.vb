''' <summary>
''' Marks a gauge data member (mUserData1..3) that is not one of the gauge's own values; nothing
''' reads it beyond the mark.
''' </summary>
<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class ATIgnoreAttribute
    Inherits Attribute
End Class
