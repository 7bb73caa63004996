' Queues request markers for a gauge's tank, and drains queued data through parseReceive on each
' background cycle. send finds the tank, waits for the queue to empty, resets the tank's query
' stage and enqueues an "X" record. backwork later dequeues each item and parses its characters.
Imports Lorvinix.Devices

Public Class EnrafGaugedataSender
    Inherits EnrafFWGaugeDataAnalysis

    Protected mQueue As Queue

    Public Sub fillCommandCode(pCommandLine As String, pGauge As Enraf_855)
        pGauge.mCommandCode = pCommandLine.Substring(2, 3)
    End Sub

    Public Sub fillCommandCode(pCommandLine As String, pGauge As Enraf_433)
        pGauge.mCommandCode = pCommandLine.Substring(2, 1)
    End Sub

    Public Function send(pGauge As GaugeInterface) As Boolean
        Dim i As Integer
        Dim xTank As TankInterface

        xTank = mTankFarm.findTankByGaugeBase(pGauge)
        If xTank Is Nothing Then Return False
        With xTank
            ' Waits at most 10 × 200 ms = 2 s for the queue to drain; after that the "X" item is
            ' enqueued even if items remain.
            i = 10

            While mQueue.Count > 0 AndAlso i > 0
                Threading.Thread.Sleep(200)
                i -= 1
            End While
            .mQueryStage = TankQueryStage.Normal
            mQueue.Enqueue(New DataQueue("X"))
        End With
        Return True
    End Function

    Public Overrides Sub start()

    End Sub

    Protected Overrides Sub backwork()
        Dim mDada As DataQueue

        While mQueue.Count > 0
            mDada = mQueue.Dequeue()
            parseReceive(mDada.mData, mDada.mData.Length)

        End While
        Threading.Thread.Sleep(5000)
    End Sub
End Class

Friend Class DataQueue
        Public mData As Char()
    Public Sub New(pData As Char())
        mData = pData
    End Sub

    Public Sub New(pData As String)
        mData = pData.ToCharArray
    End Sub

End Class
