' Holds one row of the database-export column mapping. It pairs a property of a tank's data object
' (fMyFieldName) with a target column (fObjectFieldName) and a multiplier (fUnitAdjust) that the
' exporter applies to REAL values. The DBCondition on fModuleType lets the data-access layer
' filter rows by module, which the exporter uses to load only tank monitor rows.
Imports Lorvinix.Contracts.DBProxy.V1

Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main

<DBTable("TMF_DBExport_Config", True, "")>
Public Class ETConfigDBExport
    Inherits ETMAXBase
    Implements ICloneable

    <DBField()>
    <DBCondition("fModuleType", CompareType.Equal)>
    Public Property fModuleType As ExtendModuleEnum

    <DBField(50)>
    Public Property fMyFieldName As String

    <DBField(50)>
    Public Property fDataType As String

    <DBField()>
    Public Property fDataLength As Integer

    <DBField(50)>
    Public Property fObjectFieldName As String

    <DBField()>
    Public Property fUnitAdjust As Double

    <DBField(250)>
    Public Property fRemark As String


    ''' <summary>
    ''' Copies each declared field, then lets CloneTo copy the inherited ones, so the new instance
    ''' carries both.
    ''' </summary>
    Public Overrides Function Clone() As Object
        Dim lTarget As New ETConfigDBExport
        lTarget.fModuleType = fModuleType
        lTarget.fMyFieldName = fMyFieldName
        lTarget.fDataType = fDataType
        lTarget.fDataLength = fDataLength
        lTarget.fObjectFieldName = fObjectFieldName
        lTarget.fUnitAdjust = fUnitAdjust
        lTarget.fRemark = fRemark
        MyBase.CloneTo(lTarget)
        Return lTarget
    End Function

End Class
