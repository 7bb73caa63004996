''' <summary>
''' A history snapshot that can clone itself and carries its own GUID, tank GUID, main GUID and a
''' manual-entry flag.
''' </summary>
Public Interface ITankSnapeDataHostView
    Inherits ITankHistoryHostView
    Function cloneSnapeData() As ITankSnapeDataHostView
    ReadOnly Property fLevelStatusMessage As String
    Property fMainGID As Guid
    Property fManualEntry As Boolean        'isaved
    Property fSnapeGID As Guid
    Property fTankGID As Guid
End Interface
