' Maps two database views over tank tasks as entities that extend TM_Data_TankTask. View_TankTask
' adds begin and end readings for a task, and View_TankTaskB builds on it with amounts moved in
' and out. Every added property is nullable, so a column with no value arrives as Nothing rather
' than zero.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.TankMonitor.V1

<DBView("View_TankTask")>
Public Class View_TankTask
    Inherits TM_Data_TankTask
    Implements IView_TankTask
    ''' <summary>
    ''' Begin and end values come in pairs. A difference such as fEndTOV minus fBeginTOV is Nothing
    ''' whenever either side is Nothing.
    ''' </summary>
    <DBField>
    Public Property fBeginLevel As Double? Implements IView_TankTask.fBeginLevel
    <DBField>
    Public Property fEndLevel As Double? Implements IView_TankTask.fEndLevel
    <DBField>
    Public Property fBeginWaterLevel As Double? Implements IView_TankTask.fBeginWaterLevel
    <DBField>
    Public Property fEndWaterLevel As Double? Implements IView_TankTask.fEndWaterLevel
    <DBField>
    Public Property fBeginTemperature As Double? Implements IView_TankTask.fBeginTemperature
    <DBField>
    Public Property fEndTemperature As Double? Implements IView_TankTask.fEndTemperature
    <DBField>
    Public Property fBeginTOV As Double? Implements IView_TankTask.fBeginTOV
    <DBField>
    Public Property fEndTOV As Double? Implements IView_TankTask.fEndTOV
    <DBField>
    Public Property fBeginWeightInAir As Double? Implements IView_TankTask.fBeginWeightInAir
    <DBField>
    Public Property fEndWeightInAir As Double? Implements IView_TankTask.fEndWeightInAir

    ''' <summary>
    ''' A single reference density for the task, with no begin and end pair.
    ''' </summary>
    <DBField>
    Public Property fRefDensity As Double? Implements IView_TankTask.fRefDensity


    <DBField>
    Public Property fBeginTGSV As Double? Implements IView_TankTask.fBeginTGSV
    <DBField>
    Public Property fEndTGSV As Double? Implements IView_TankTask.fEndTGSV

End Class
''' <summary>
''' Inherits every field of View_TankTask, so its rows carry all of those fields as well as the six
''' below.
''' </summary>
<DBView("View_TankTaskB")>
Public Class View_TankTaskB
    Inherits View_TankTask
    Implements IView_TankTaskB

    <DBField>
    Public Property oilIn As Double? Implements IView_TankTaskB.oilIn
    <DBField>
    Public Property zhuanRu As Double? Implements IView_TankTaskB.zhuanRu
    <DBField>
    Public Property oilOut As Double? Implements IView_TankTaskB.oilOut
    <DBField>
    Public Property zhuanChu As Double? Implements IView_TankTaskB.zhuanChu
    <DBField>
    Public Property lostAmount As Double? Implements IView_TankTaskB.lostAmount
    <DBField>
    Public Property otherTask As Double? Implements IView_TankTaskB.otherTask
End Class
''' <summary>
''' Declares no members.
''' </summary>
Public Class EnumDefind

End Class
