' Tank-bound form part: an IMMSControl and IHelpProvider that carries a tank GUID and an
' IEventCache handler and raises a changed event.
Option Explicit On
Option Strict On
Option Infer On
Imports Lorvinix.Contracts.Share

Imports DalnoLix.Contracts.Base.V1
Imports DalnoLix.ShareModule

Public Interface ITankFormPart
    Inherits IMMSControl
    Inherits IHelpProvider
    Property mEventCacheHandler As IEventCache

    Property mTankGID As Guid
    Event changed As System.EventHandler
End Interface
