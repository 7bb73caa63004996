''' <summary>
''' 检测表任务状态
''' </summary>
Public Enum EMGaugeMissionStatus
    ''' <summary>
    ''' 准备状态,检测传感器设置是否完整
    ''' </summary>
    gms_checkBefore

    ''' <summary>
    ''' 执行状态（设置完检测表对应的设置，等待检测表给出返回结果）
    ''' </summary>
    gms_executory

    ''' <summary>
    ''' 等待其他设置
    ''' </summary>
    gms_getValues
    ''' <summary>
    ''' Implicit values 0 to 3 follow declaration order; reordering members renumbers them.
    ''' </summary>
    gms_end
End Enum
