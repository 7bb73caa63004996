' Callback receiving a TM_Data_TankTask together with one of its TM_Data_TankTask_Remind records.
Imports DalnoLix.Entity

Public Delegate Sub DGTaskRemindEventHandler(ByVal pTask As TM_Data_TankTask, ByVal pRemind As TM_Data_TankTask_Remind)
