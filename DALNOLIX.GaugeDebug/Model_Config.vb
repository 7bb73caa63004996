''' <summary>
''' Serializable serial-port and CIU settings, with an optional list of gauges. The parameterless
''' constructor leaves mGaugeList as Nothing. New(True) fills the list with 50 gauges, addressed 1
''' to 50.
''' </summary>
<Serializable()> Public Class Config_CIU

    Public Property commPort As String
    Public Property baudRate As Integer
    Public Property parity As System.IO.Ports.Parity
    Public Property dataBits As Integer
    Public Property stopBits As System.IO.Ports.StopBits
    Public Property flowCtrl As System.IO.Ports.Handshake
    Public Property fDelayMSecond As Integer
    Public Property protocolType As Integer
    Public Property fRemark As String
    Public Property fCIUAddress As Integer

    Public Property mGaugeList As List(Of Config_Gauge)

    Public Sub New()
    End Sub

    Public Sub New(ByVal pCreateDefaultGauge As Boolean)
        If pCreateDefaultGauge Then
            mGaugeList = New List(Of Config_Gauge)
            For i = 1 To 50
                mGaugeList.Add(New Config_Gauge(i))
            Next
        End If
    End Sub
End Class

<Serializable()>
Public Class Config_Gauge

    Public Property mAddress As Integer

    Public Sub New()
    End Sub

    Public Sub New(ByVal pAddress As Integer)
        Me.New()
        Me.mAddress = pAddress
    End Sub

    ''' <summary>
    ''' Returns only the address, so a gauge shown in a list appears as its number.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.mAddress.ToString
    End Function
End Class
