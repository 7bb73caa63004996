''' <summary>
''' Record linking two items by their ids and codes, with dataType naming the link kind, plus
''' remark, state, operator and update time.
''' </summary>
Public Class DataRelation
    Public id As Integer
    Public linkID1 As Integer
    Public linkID2 As Integer
    Public linkCode1 As String
    Public linkCode2 As String
    Public dataType As RelationType
    Public remark As String '备注
    ' 删除标识
    Public state As StatusEnum
    Public operator_Renamed As String
    Public updateTime As DateTime
    Public Enum RelationType
        rt_arm_Tank = 1
        rtPlanType = 2
    End Enum

End Class
