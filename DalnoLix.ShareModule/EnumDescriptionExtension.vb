Imports System.Runtime.CompilerServices

''' <summary>
''' The description of an enum value, called on the value (EMExportDataAttribute, EMGaugeDuty, ...):
''' the same text as ShareEnumProvider.getValueDescription.
''' </summary>
Public Module EnumDescriptionExtension
    <Extension()>
    Public Function getValueDescription(pEnumValue As [Enum]) As String
        Return ShareEnumProvider.getValueDescription(pEnumValue)
    End Function
End Module
