' Read-only report view of one tank task. It gathers snapshots, times, operators, book data,
' change totals, user fields and begin/end readings into a single interface that inherits from
' nothing. Its member list matches IView_TankTaskBForReport minus the six amount totals, so a
' change to either list usually belongs in both.
Imports DalnoLix.Contracts.Base

Public Interface IView_TankTaskForReport

    '罐概要信息对象
    ReadOnly Property mBeginSnapeData As ITankSnapeDataHostView
    ''' <summary>
    ''' Begin and end snapshot objects, alongside which the same readings also appear as flat fields
    ''' for report binding.
    ''' </summary>
    ReadOnly Property mEndSnapeData As ITankSnapeDataHostView

    ReadOnly Property fAutoBegin As Boolean
    ReadOnly Property fAutoEnd As Boolean
    ReadOnly Property fAutoTask As Boolean
    ReadOnly Property fBeginOperator As String
    ReadOnly Property fBeginSubGID As Guid
    ReadOnly Property fBeginTime As DateTime
    ReadOnly Property fBookAmount As Decimal?
    ReadOnly Property fBookCode As String
    ReadOnly Property fBookByFieldType As String
    ReadOnly Property fContextGID As Guid
    ReadOnly Property fContextTank As String
    ReadOnly Property fStatus As Integer
    ReadOnly Property fEndOperator As String
    ReadOnly Property fEndSubGID As Guid
    ''' <summary>
    ''' Only the end time is nullable, which lets the view describe a task that has begun but has no
    ''' end time.
    ''' </summary>
    ReadOnly Property fEndTime As DateTime?
    ReadOnly Property fGID As Guid
    ''' <summary>
    ''' Every change field and fWaste is a non-nullable Decimal, unlike fBookAmount, so these always
    ''' carry a value.
    ''' </summary>
    ReadOnly Property fGOVChange As Decimal
    ReadOnly Property fGSVChange As Decimal
    ReadOnly Property fLevelChange As Decimal
    ReadOnly Property fMassInAirChange As Decimal
    ReadOnly Property fNSVChange As Decimal
    ReadOnly Property fproductDensityChange As Decimal
    ReadOnly Property fProductName As String
    ReadOnly Property fProductTemChange As Decimal
    ReadOnly Property fRemark As String
    ReadOnly Property fRemindGID As Guid?
    ReadOnly Property fTankGID As Guid
    ReadOnly Property fTankName As String
    ReadOnly Property fTaskObject As String
    ReadOnly Property fAppGID As Guid
    ReadOnly Property fTaskPassword As String
    ReadOnly Property fTaskType As Integer
    ReadOnly Property fTaskUserType As String
    ReadOnly Property fTGSVChange As Decimal
    ReadOnly Property fTotalMassChange As Decimal
    ReadOnly Property fUserData1 As String
    ReadOnly Property fUserData2 As String
    ReadOnly Property fUserData3 As String
    ReadOnly Property fWaste As Decimal

    ''' <summary>
    ''' Begin and end readings are Double?, so each may be absent independently of the snapshot
    ''' objects above.
    ''' </summary>
    ReadOnly Property fBeginLevel As Double?
    ReadOnly Property fBeginTemperature As Double?
    ReadOnly Property fBeginTGSV As Double?
    ReadOnly Property fBeginTOV As Double?
    ReadOnly Property fBeginWaterLevel As Double?
    ReadOnly Property fBeginWeightInAir As Double?
    ReadOnly Property fEndLevel As Double?
    ReadOnly Property fEndTemperature As Double?
    ReadOnly Property fEndTGSV As Double?
    ReadOnly Property fEndTOV As Double?
    ReadOnly Property fEndWaterLevel As Double?
    ReadOnly Property fEndWeightInAir As Double?
    ReadOnly Property fRefDensity As Double?

End Interface
