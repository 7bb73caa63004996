' Static helpers that turn enum values into display text: conveyance types get fixed Chinese
' labels, while both status lookups pass the StatusEnum value to EnumProvider.
Imports Lorvinix.ShareModule

Public Class DefindInfo

    Public Shared Function getConveyanceTypeString(e1 As ConveyanceType) As String
        Select Case e1
            Case ConveyanceType.car
                Return "车"
            Case ConveyanceType.ship
                Return "船"
            ' Any other value, including an undefined number, gets the unknown label.
            Case Else
                Return "未知"
        End Select
    End Function

Public Shared Function getStateInfo(e1 As DalnoLix.Contracts.Base.StatusEnum) As String
        Return EnumProvider.getStateText(e1)
    End Function

Public Shared Function getProtocolStateInfo(e1 As DalnoLix.Contracts.Base.StatusEnum) As String
        Return EnumProvider.getInstrumentsStateText(e1)
    End Function

End Class
