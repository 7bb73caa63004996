Imports System.Runtime.CompilerServices

''' <summary>
''' The deviation text of an LTD gauge's data that the LNG tank panel (UCLNGTank) shows under the
''' LTD gauge.
''' </summary>
Public Module GaugeLTDDataExtension

    ''' <summary>
    ''' The profile deviations the gauge reports (temperature, density), joined by ", "; empty when
    ''' there are none.
    ''' </summary>
    <Extension>
    Public Function getDeviationMessage(pData As GaugeLTDData) As String
        Dim lList As New List(Of String)
        If pData.mProfileTemperatureDeviation.GetValueOrDefault(False) Then lList.Add(My.Resources.rLTDProfileTemperatureDeviation)
        If pData.mProfileDensityDeviation.GetValueOrDefault(False) Then lList.Add(My.Resources.rLTDProfileDensityDeviation)
        Return String.Join(", ", lList)
    End Function

End Module
