Namespace Global.Lorvinix

    ''' <summary>
    ''' Describes a stored property of a tank snapshot (TankSnapeData): its order, whether it is
    ''' read-only, its default value or type, its group and what kind of item it is.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property, AllowMultiple:=False)>
    Public Class PropertyAttribute
        Inherits Attribute

        Public Enum EMItemType
            一般信息
            主辅数据锁定罐基本参数_格式一致
        End Enum

        Public ReadOnly Property mIndex As Integer
        Public ReadOnly Property mReadOnly As Boolean
        Public ReadOnly Property mDefault As Object
        Public ReadOnly Property mGroup As Integer
        Public ReadOnly Property mItemType As EMItemType
        Public ReadOnly Property mVisible As Boolean

        Public Sub New(ByVal pIndex As Integer, ByVal pReadOnly As Boolean, ByVal pDefault As Object, ByVal pGroup As Integer, ByVal pItemType As EMItemType, Optional ByVal pVisible As Boolean = True)
            mIndex = pIndex
            mReadOnly = pReadOnly
            mDefault = pDefault
            mGroup = pGroup
            mItemType = pItemType
            mVisible = pVisible
        End Sub
    End Class

End Namespace
