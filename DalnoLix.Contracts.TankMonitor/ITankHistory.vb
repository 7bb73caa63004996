Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base

''' <summary>
''' Interface of Tank history data.
''' </summary>
Public Interface ITankHistoryHostView
    Inherits ITankDataInfoHostView

    Property fAppGID() As Guid

    ''' <summary>
    ''' refer to ITankTaskData.fTaskType, extend refer to ITank(EnumRunStatus )
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Property fSaveType() As Integer

    Property fSaveTime() As Date
End Interface

''' <summary>
''' Interface of Tank Servo data for 2011 or MeterHeight data for 2008.
''' </summary>
Public Interface ITankSnapeDataHostView
    Inherits ITankHistoryHostView

    ReadOnly Property fLevelStatusMessage() As String

    Property fMainGID() As Guid

    Property fSnapeGID() As Guid

    ''' <summary>
    ''' A snapshot carries both this and the inherited mTankGID as separate members.
    ''' </summary>
    Property fTankGID() As Guid


    Property fManualEntry() As Boolean

    ''' <summary>
    ''' Returns a typed copy, unlike ITankData.Clone, which returns Object.
    ''' </summary>
    Function cloneSnapeData() As ITankSnapeDataHostView
End Interface
