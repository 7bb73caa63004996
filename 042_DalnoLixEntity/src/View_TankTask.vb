Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.TankMonitor.V1

''' <summary>
''' This is a read-only view row. It adds start and end readings to the task. Every reading is
''' nullable, so callers must handle a missing value.
''' </summary>
<DBView("View_TankTask")>
Public Class View_TankTask
    Inherits TM_Data_TankTask
    Implements IView_TankTask
    Public Property fBeginLevel As Double? Implements IView_TankTask.fBeginLevel
    Public Property fEndLevel As Double? Implements IView_TankTask.fEndLevel
    Public Property fBeginWaterLevel As Double? Implements IView_TankTask.fBeginWaterLevel
    Public Property fEndWaterLevel As Double? Implements IView_TankTask.fEndWaterLevel
    Public Property fBeginTemperature As Double? Implements IView_TankTask.fBeginTemperature
    Public Property fEndTemperature As Double? Implements IView_TankTask.fEndTemperature
    Public Property fBeginTOV As Double? Implements IView_TankTask.fBeginTOV
    Public Property fEndTOV As Double? Implements IView_TankTask.fEndTOV
    Public Property fBeginWeightInAir As Double? Implements IView_TankTask.fBeginWeightInAir
    Public Property fEndWeightInAir As Double? Implements IView_TankTask.fEndWeightInAir

    Public Property fRefDensity As Double? Implements IView_TankTask.fRefDensity


    Public Property fBeginTGSV As Double? Implements IView_TankTask.fBeginTGSV
    Public Property fEndTGSV As Double? Implements IView_TankTask.fEndTGSV

End Class
''' <summary>
''' Extends the task view with in and out transfer totals and a loss amount. All of these are
''' nullable as well.
''' </summary>
<DBView("View_TankTaskB")>
Public Class View_TankTaskB
    Inherits View_TankTask
    Implements IView_TankTaskB

    Public Property oilIn As Double? Implements IView_TankTaskB.oilIn
    Public Property zhuanRu As Double? Implements IView_TankTaskB.zhuanRu
    Public Property oilOut As Double? Implements IView_TankTaskB.oilOut
    Public Property zhuanChu As Double? Implements IView_TankTaskB.zhuanChu
    Public Property lostAmount As Double? Implements IView_TankTaskB.lostAmount
    Public Property otherTask As Double? Implements IView_TankTaskB.otherTask
End Class
Public Class EnumDefind

End Class
