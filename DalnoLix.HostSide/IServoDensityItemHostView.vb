''' <summary>
''' One indexed density reading of a servo gauge, holding optional density and meter height, each
''' with its own status fields.
''' </summary>
Public Interface IServoDensityItemHostView
    Property fGaugeGID As Guid

    Property fIndex As Integer

    Property mDensityValue As Decimal?

    Property mDensityValueStatus As String

    Property mMeterHeight As Decimal?
    Property mMeterHeightStatus1 As Integer?
    Property mMeterHeightStatus2 As Integer?
End Interface
