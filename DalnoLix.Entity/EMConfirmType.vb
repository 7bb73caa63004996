''' <summary>
''' The later members are numbered implicitly as 1 and 2, so inserting a member shifts both of them.
''' </summary>
Public Enum EMConfirmType
    none = 0
    doOrCancel     '可执行可取消
    doOrCancelIgnoreLogin  '可执行或取消，忽略登录结果
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mOKCancel] = doOrCancel
    [eConfirm] = doOrCancel
    [eYesNo] = doOrCancel
End Enum
