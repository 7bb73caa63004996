''' <summary>
''' Host view of a servo density item.
''' </summary>
Public Interface IServoDensityItemHostView
    Property fGaugeGID() As Guid
    Property fIndex() As Integer
    ''' <summary>
    ''' Density and meter height are nullable, so a missing reading stays distinct from zero.
    ''' </summary>
    Property mDensityValue() As Decimal?
    Property mDensityValueStatus() As String
    Property mMeterHeight() As Decimal?
    Property mMeterHeightStatus1() As Integer?
    Property mMeterHeightStatus2() As Integer?
End Interface
