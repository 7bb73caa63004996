' Form part: an IMMSControl that also raises a changed event.
Option Explicit On
Option Strict On
Option Infer On
Public Interface IFormPart
    Inherits IMMSControl
    Event changed As System.EventHandler

End Interface
