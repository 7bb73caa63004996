' Flat, read-only report view of a tank task. It carries the six amount totals of IView_TankTaskB
' together with every member of IView_TankTaskForReport, yet inherits from neither. A type can
' therefore implement it without the other task views. Any member added to those interfaces has to
' be copied here by hand to stay in step.
Imports DalnoLix.Contracts.Base

Public Interface IView_TankTaskBForReport

    ''' <summary>
    ''' These six totals mirror IView_TankTaskB by name and type; keep the two lists matched if
    ''' either one changes.
    ''' </summary>
    ReadOnly Property lostAmount As Double?
    ReadOnly Property oilIn As Double?
    ReadOnly Property oilOut As Double?
    ReadOnly Property otherTask As Double?
    ReadOnly Property zhuanChu As Double?
    ReadOnly Property zhuanRu As Double?

    '罐概要信息对象
    ReadOnly Property mBeginSnapeData As ITankSnapeDataHostView
    ''' <summary>
    ''' These snapshot objects sit beside the flat fBegin and fEnd readings further down, so a
    ''' report can draw on either.
    ''' </summary>
    ReadOnly Property mEndSnapeData As ITankSnapeDataHostView

    ReadOnly Property fAutoBegin As Boolean
    ReadOnly Property fAutoEnd As Boolean
    ReadOnly Property fAutoTask As Boolean
    ReadOnly Property fBeginOperator As String
    ReadOnly Property fBeginSubGID As Guid
    ReadOnly Property fBeginTime As DateTime
    ''' <summary>
    ''' fBookAmount is nullable, but the change fields and fWaste below are plain Decimal and cannot
    ''' hold a missing value.
    ''' </summary>
    ReadOnly Property fBookAmount As Decimal?
    ReadOnly Property fBookCode As String
    ReadOnly Property fBookByFieldType As String
    ReadOnly Property fContextGID As Guid
    ReadOnly Property fContextTank As String
    ReadOnly Property fStatus As Integer
    ReadOnly Property fEndOperator As String
    ReadOnly Property fEndSubGID As Guid
    ''' <summary>
    ''' fEndTime is nullable while fBeginTime is not, so a view may lack an end time but always has
    ''' a begin time.
    ''' </summary>
    ReadOnly Property fEndTime As DateTime?
    ReadOnly Property fGID As Guid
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
    ''' These readings are Double? while the change fields are Decimal, so arithmetic mixing the two
    ''' needs an explicit conversion.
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
