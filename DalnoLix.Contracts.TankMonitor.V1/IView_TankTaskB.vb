' Extends IView_TankTask with nullable totals per movement category and a lostAmount, as returned
' by group task queries.
Imports DalnoLix.Contracts.Base.V1

Public Interface IView_TankTaskB
    Inherits IView_TankTask

    ReadOnly Property zhuanRu As Double?
    ReadOnly Property zhuanChu As Double?
    ReadOnly Property oilIn As Double?
    ReadOnly Property oilOut As Double?
    ReadOnly Property otherTask As Double?

    ReadOnly Property lostAmount As Double?

End Interface
