''' <summary>
''' Host view of the tank monitor.
''' </summary>
Public Interface ITMHostView
    Inherits DalnoLix.Contracts.Main.IHostView

    ''' <summary>
    ''' Every member is read-only, so code holding this view can reach the farm, task, product,
    ''' alert and load services but cannot replace them.
    ''' </summary>
    ReadOnly Property mTankFarm As ITankFarm
    ReadOnly Property mTankTaskManager As ITankTaskManager
    ReadOnly Property mProductManager As IProductManager
    ReadOnly Property isSlaveForRedundancy As Boolean
    ReadOnly Property mProperty As IMyProperty
    ReadOnly Property mAlertManager As IAlertManager
    ReadOnly Property mLoadProxy As ITMLoadProxy

End Interface
