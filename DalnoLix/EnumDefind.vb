''' <summary>
''' EnumDefind is empty; DefindInfo maps ConveyanceType and StatusEnum values to display text,
''' naming conveyances itself and passing status values on to EnumProvider's state and
''' instrument-state texts.
''' </summary>
Public Class EnumDefind

End Class
Public Class DefindInfo

    Public Shared Function getConveyanceTypeString(ByVal e1 As ConveyanceType) As String
        Select Case e1
            Case ConveyanceType.car
                Return "车"
            Case ConveyanceType.ship
                Return "船"
            ' Any value other than car or ship falls through to here.
            Case Else
                Return "未知"
        End Select
    End Function
    Public Shared Function getStateInfo(ByVal e1 As StatusEnum) As String
        Return EnumProvider.getStateText(e1)
    End Function
    Public Shared Function getProtocolStateInfo(ByVal e1 As StatusEnum) As String
        Return EnumProvider.getInstrumentsStateText(e1)
    End Function

End Class
