' Holds one tank task: its begin and end snapshots, who started and ended it and when, booking
' amount and code, the owning app and context, status, user data, and change figures for level,
' volumes, mass, density and temperature.
Imports DalnoLix.ShareModule

Public Interface ITankTaskDataHostView
    Property mBeginSnapeData As ITankSnapeDataHostView
    Property mEndSnapeData As ITankSnapeDataHostView
    Property fAutoBegin As Boolean
    Property fAutoEnd As Boolean
    Property fAutoTask As Boolean
    Property fBeginOperator As String
    Property fBeginSubGID As Guid
    Property fBeginTime As DateTime
    Property fBookAmount As Decimal?
    Property fBookCode As String
    Property fBookByFieldType As String
    Property fContextGID As Guid
    Property fContextTank As String
    Property fStatus As StatusEnum
    Property fEndOperator As String
    Property fEndSubGID As Guid
    ''' <summary>
    ''' fEndTime is nullable while fBeginTime is not, so a task can record a start without having an
    ''' end yet.
    ''' </summary>
    Property fEndTime As DateTime?
    Property fGID As Guid
    Property fGOVChange As Decimal
    Property fGSVChange As Decimal
    Property fLevelChange As Decimal
    Property fMassInAirChange As Decimal
    Property fNSVChange As Decimal
    Property fproductDensityChange As Decimal
    Property fProductName As String
    Property fProductTemChange As Decimal
    Property fRemark As String
    ''' <summary>
    ''' fRemindGID is the only nullable GUID in the task; every other GUID always holds a value.
    ''' </summary>
    Property fRemindGID As Guid?
    Property fTankGID As Guid
    Property fTankName As String
    Property fTaskObject As String
    Property fAppGID As Guid
    Property fTaskPassword As String
    Property fTaskType As EMTankTask
    Property fTaskUserType As String
    Property fTGSVChange As Decimal
    Property fTotalMassChange As Decimal
    Property fUserData1 As String
    Property fUserData2 As String
    Property fUserData3 As String
    Property fWaste As Decimal
End Interface
