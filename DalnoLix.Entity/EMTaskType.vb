''' <summary>
''' The direction of a tank task as TM_Data_TankTask_Remind.remaindNeed reads it from the task type
''' number (EMTankTask): 增 input and 接 switch-in raise the level, 减 output and 抽 switch-out
''' lower it.
''' </summary>
Public Enum EMTaskType
    增 = 1
    减 = 2
    接 = 4
    抽 = 8
End Enum

''' <summary>
''' The two end states of a task, by their StatusEnum numbers (TM_Data_TankTask.mEnd).
''' </summary>
Public Enum EndStatus
    正常结束 = 5
    被强制结束 = 10
End Enum
