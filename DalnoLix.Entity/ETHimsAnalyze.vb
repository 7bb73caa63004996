' Maps one row of the TM_Tank_HimsAnalyze table, keyed by tank GUID plus save time, so one tank
' can hold many rows, one per timestamp. The nullable doubles keep LP and observed-density values
' for the before, analyze or calc and after stages, alongside manual readings and a temperature,
' and stay empty when a value was not taken.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts
Imports DalnoLix.Contracts.Models
Imports Lorvinix.ShareModule
Imports DalnoLix.HostView
Imports DalnoLix.Contracts.Main
Imports System.ComponentModel.Composition
Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.Contracts.Base
Imports Newtonsoft.Json
Imports DalnoLix.ShareModule
Imports DalnoLix.Contracts.Base.V1

<DBTable("TM_Tank_HimsAnalyze", True, "")>
Public Class ETHimsAnalyze
    Inherits EntityBase

    ''' <summary>
    ''' fTankGID and fSaveTime together form the key, so two saves for one tank at the same instant
    ''' map to the same row.
    ''' </summary>
    <DBField>
    <DBKey>
    Public Property fTankGID As Guid

    <DBField>
    <DBKey>
    Public Property fSaveTime As Date

    <DBField>
    Public Property fLPBefore As Double?
    <DBField>
    Public Property fLPAnalyze As Double?
    <DBField>
    Public Property fLPAfter As Double?
    <DBField>
    Public Property fObsDensityBefore As Double?
    <DBField>
    Public Property fObsDensityCalc As Double?

    ''' <summary>
    ''' Still a DBField, so the column stays mapped; any code that references it gets an obsolete
    ''' warning.
    ''' </summary>
    <DBField>
    <Obsolete("No longer use")>
    Public Property fObsDensityCompensate As Double?
    <DBField>
    Public Property fObsDensityAfter As Double?
    <DBField>
    Public Property fManualRefDensity As Double?
    <DBField>
    Public Property fManualObsDensity As Double?
    <DBField>
    Public Property fManualObsDensityDiff As Double?
    <DBField>
    Public Property fObsTemperature As Double?
    <DBField>
    Public Property fUpdateLPMode As EMUpdateLPMode
End Class
