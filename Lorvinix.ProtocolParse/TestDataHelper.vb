' Produces simulated integer readings per key that wander between a minimum and maximum. Each key
' keeps a direction (1 rising, 2 falling) and its last value in the dictionary, so repeated
' getNext calls continue one walk until clear resets it.
Option Strict On
Imports Lorvinix.ShareModule

Public Class TestDataHelper

    Private _targetDict As New Dictionary(Of String, TwoParameter(Of Integer, Integer))
    Private _random As New Random()

    Public Sub clear()
        _targetDict.Clear()
    End Sub

    ''' <summary>
    ''' getNext
    ''' </summary>
    ''' <param name="pSpeed">数值后期波动的程度，数值越小，波动程度越小</param>
    Public Function getNext(pKey As String, pMin As Integer, pMax As Integer, pSpeed As Integer) As Object
        Dim vStatue As Integer = 0
        Dim vCurrValue As Integer
        Dim vRandom As Random = _random

        If _targetDict.ContainsKey(pKey) = False Then
            'Add
            vStatue = 1
            ' The first value lies from pMin to pMax-1, because Random.Next excludes its upper
            ' bound.
            vCurrValue = vRandom.Next(pMin, pMax)
            _targetDict.Add(pKey, New TwoParameter(Of Integer, Integer)(vStatue, vCurrValue))

            Return vCurrValue
        Else
            'Update
            vStatue = _targetDict(pKey).mValue1
            vCurrValue = _targetDict(pKey).mValue2
            Dim vNextValue As Integer = vCurrValue

            If vStatue = 1 Then '值上升
                ' The step is 0 to pSpeed inclusive. For example, 48 with speed 5 and max 50 may
                ' reach 53, which is clamped to 50, and the direction flips to falling.
                vNextValue = vCurrValue + vRandom.Next(0, pSpeed + 1)
                If vNextValue >= pMax Then
                    vNextValue = pMax
                    vStatue = 2
                End If
            ElseIf vStatue = 2 Then '值下降
                vNextValue = vCurrValue - vRandom.Next(0, pSpeed + 1)
                If vNextValue <= pMin Then
                    vNextValue = pMin
                    vStatue = 1
                End If
            End If

            ' About one call in ten reverses the direction, wherever the value is.
            If vRandom.Next(0, 1000) < 100 Then '表示该节点的值100次中有10次波动
                If vStatue = 1 Then
                    vStatue = 2
                Else
                    vStatue = 1
                End If
            End If
            _targetDict(pKey) = New TwoParameter(Of Integer, Integer)(vStatue, vNextValue)
            Return vNextValue
        End If

    End Function

End Class
