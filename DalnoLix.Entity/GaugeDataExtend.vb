' Carries per-gauge extension data serialized as JSON: the per-point density and temperature
' lists, a level offset and free user values. init sizes both lists for a gauge by calling the two
' list initializers with removal disabled, so existing items are kept and the lists only grow.
' Each initializer returns a success or failure result instead of throwing. init turns a failure
' into an exception with throwIfFalse, so the temperature list is skipped when the density list
' fails, and the catch reports it as a failed result.
Imports System.Collections.Generic
Imports System.Linq
Imports Newtonsoft.Json

<Serializable, JsonObject(MemberSerialization.OptIn)>
Partial Public Class GaugeDataExtend
    Inherits Lorvinix.DBProxy.ExtendBase
    Public Sub New()

    End Sub


    <JsonProperty>
    Public Property mEnrafGPUExtendCommand As EnrafGPUExtendCommand = New EnrafGPUExtendCommand

    <JsonProperty>
    Public Property mCIU888ExtendData As GaugeDataExtendForCIU888 = New GaugeDataExtendForCIU888

    Public Function init(pGaugeGID As Guid,
                    pServoDensityCount As Integer,
                    pMultiTemperatureCount As Integer) As Lorvinix.ShareModule.SuccessFailResult
        Try
            initDensityList(pGaugeGID, pServoDensityCount, False).throwIfFalse
            initTemperatureList(pGaugeGID, pMultiTemperatureCount, False).throwIfFalse
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccess
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    Public Function initDensityList(pGaugeGID As Guid,
                    pServoDensityCount As Integer,
                    pCanRemove As Boolean) As Lorvinix.ShareModule.SuccessFailResult
        Try
            ' A list set to Nothing is replaced here so that the count checks below work.
            If mMultiDensityList Is Nothing Then mMultiDensityList = New List(Of ServoDensityItem)
            If mMultiDensityList.Count > pServoDensityCount Then
                If pCanRemove = True Then
                    ' Trims the tail so that indexes 0 to pServoDensityCount-1 remain. A negative
                    ' count makes RemoveRange throw, and the catch returns that as a failure
                    ' result.
                    mMultiDensityList.RemoveRange(pServoDensityCount, mMultiDensityList.Count - pServoDensityCount)
                End If
            ElseIf mMultiDensityList.Count < pServoDensityCount Then
                ' New items continue the index sequence. With 2 items and a count of 5, Range(2,
                ' 3) adds items for indexes 2, 3 and 4, each tied to pGaugeGID.
                mMultiDensityList.AddRange((From index As Integer In Enumerable.Range(mMultiDensityList.Count, pServoDensityCount - mMultiDensityList.Count)
                                           Select New ServoDensityItem(pGaugeGID, index)))
            End If
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccess
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createResultByException(ex)
        End Try
    End Function

    Public Function initTemperatureList(pGaugeGID As Guid,
              pMultiTemperatureCount As Integer,
              pCanRemove As Boolean) As Lorvinix.ShareModule.SuccessFailResult
        Try
            If mMultiTemperature Is Nothing Then mMultiTemperature = New List(Of MultiTemperatureItem)
            If mMultiTemperature.Count > pMultiTemperatureCount Then
                If pCanRemove = True Then
                    mMultiTemperature.RemoveRange(pMultiTemperatureCount, mMultiTemperature.Count - pMultiTemperatureCount)
                End If
            ElseIf mMultiTemperature.Count < pMultiTemperatureCount Then
                ' Follows the same growth rule as the density list, adding MultiTemperatureItem
                ' entries indexed from the current count.
                mMultiTemperature.AddRange((From index As Integer In Enumerable.Range(mMultiTemperature.Count, pMultiTemperatureCount - mMultiTemperature.Count)
                                           Select New MultiTemperatureItem(pGaugeGID, index)))
            End If
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccess
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createResultByException(ex)
        End Try
    End Function
    ''' <summary>
    ''' These are public fields, not properties, and they are still serialized because they carry
    ''' JsonProperty.
    ''' </summary>
    <JsonProperty>
    Public mUserData1 As Decimal?
    <JsonProperty>
    Public mUserData2 As Decimal?
    <JsonProperty>
    Public mUserData3 As Decimal?

    <JsonProperty>
    Public Property mMultiDensityList As List(Of ServoDensityItem) = New List(Of ServoDensityItem)

    <JsonProperty>
    Public Property mMultiTemperature As List(Of MultiTemperatureItem) = New List(Of MultiTemperatureItem)

    <JsonProperty>
    Public Property mMultiTemperatureLevelOffset As Decimal?

End Class
