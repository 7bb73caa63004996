''' <summary>
''' Host view of the tank task data.
''' </summary>
Public Interface ITankTaskDataHostView
    ''' <summary>
    ''' Begin and end snapshots use ITankSnapeDataHostView, the type that the task manager's add,
    ''' end and snapshot-creation calls take and return.
    ''' </summary>
    Property mBeginSnapeData() As ITankSnapeDataHostView
    Property mEndSnapeData() As ITankSnapeDataHostView
    Property fAutoBegin() As Boolean
    Property fAutoEnd() As Boolean
    Property fAutoTask() As Boolean
    Property fBeginOperator() As String
    Property fBeginSubGID() As Guid
    Property fBeginTime() As Date
    Property fBookAmount() As Decimal?
    Property fBookCode() As String
    Property fBookByFieldType() As String
    Property fContextGID() As Guid
    Property fContextTank() As String
    Property fStatus() As Integer
    Property fEndOperator() As String
    Property fEndSubGID() As Guid
    ''' <summary>
    ''' fEndTime is Date? while fBeginTime is Date, so a task always holds a begin time but may have
    ''' no end time.
    ''' </summary>
    Property fEndTime() As Date?
    Property fGID() As Guid
    ''' <summary>
    ''' The change fields are non-nullable Decimal, so a change that was never computed cannot be
    ''' told apart from zero by value.
    ''' </summary>
    Property fGOVChange() As Decimal
    Property fGSVChange() As Decimal
    Property fLevelChange() As Decimal
    Property fMassInAirChange() As Decimal
    Property fNSVChange() As Decimal
    Property fproductDensityChange() As Decimal
    Property fProductName() As String
    Property fProductTemChange() As Decimal
    Property fRemark() As String
    ''' <summary>
    ''' fRemindGID is the only nullable Guid here; the other Guid fields cannot be Nothing.
    ''' </summary>
    Property fRemindGID() As Guid?
    Property fTankGID() As Guid
    Property fTankName() As String
    Property fTaskObject() As String
    Property fAppGID() As Guid
    Property fTaskPassword() As String
    Property fTaskType() As Integer
    Property fTaskUserType() As String
    Property fTGSVChange() As Decimal
    Property fTotalMassChange() As Decimal
    Property fUserData1() As String
    Property fUserData2() As String
    Property fUserData3() As String
    Property fWaste() As Decimal
End Interface
