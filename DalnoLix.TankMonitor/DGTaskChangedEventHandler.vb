' Callback signature that hands listeners the TM_Data_TankTask that changed.
Imports DalnoLix.Entity

Public Delegate Sub DGTaskChangedEventHandler(ByVal sender As TM_Data_TankTask)
