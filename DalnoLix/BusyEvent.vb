' Callback type for busy-status notifications carrying a BusyEventArgs payload.
Imports System
#Region "Delegates"

Public Delegate Sub BusyStatusEventHandler(ByVal e As BusyEventArgs)

#End Region
