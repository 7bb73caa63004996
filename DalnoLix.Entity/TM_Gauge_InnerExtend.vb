' Extension settings for a gauge. They are serialized to JSON in opt-in mode, so only properties
' tagged JsonProperty are written. Two EnrafCommand lists, a regular one and an hourly one, are
' created lazily by their getters. The create methods can reset either list to empty or to
' built-in defaults. The nullable flags keep "not set" distinct from False.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Newtonsoft.Json

<Serializable(), JsonObject(MemberSerialization.OptIn)>
Public Class TM_Gauge_InnerExtend
    Inherits ExtendBase

    Private _seroHaveWaterMeasure As Boolean?
    <DisplayName("伺服含测水功能"), JsonProperty()>
    Public Property seroHaveWaterMeasure As Boolean?
        Get
            Return _seroHaveWaterMeasure
        End Get
        Set(ByVal value As Boolean?)
            _seroHaveWaterMeasure = value
        End Set
    End Property

    Private _gaugeAddressAsDeviceAddress As Boolean?
    <DisplayName("仪表地址作为设备地址"), JsonProperty()>
    Public Property gaugeAddressAsDeviceAddress As Boolean?
        Get
            Return _gaugeAddressAsDeviceAddress
        End Get
        Set(ByVal value As Boolean?)
            _gaugeAddressAsDeviceAddress = value
        End Set
    End Property

    Private _levelCorrection As Integer
    <DisplayName("液位修正量"), JsonProperty()>
    Public Property levelCorrection As Integer
        Get
            Return _levelCorrection
        End Get
        Set(ByVal value As Integer)
            _levelCorrection = value
        End Set
    End Property

    Private _enrafCommandConfig As List(Of EnrafCommand)
    <DisplayName("Enraf命令定义列表"), JsonProperty()>
    Public Property enrafCommandConfig As List(Of EnrafCommand)
        Get
            ' Lazy creation means the getter never returns Nothing, even after the setter was
            ' given Nothing or the JSON omitted the list.
            If _enrafCommandConfig Is Nothing Then
                createEmptyEnrafCommand()
            End If
            Return _enrafCommandConfig
        End Get
        Set(ByVal value As List(Of EnrafCommand))
            _enrafCommandConfig = value
        End Set
    End Property

    Public Sub createEmptyEnrafCommand()
        _enrafCommandConfig = New List(Of EnrafCommand)
    End Sub

    Public Sub createDefaultEnrafCommand()
        ' Replaces any existing list instead of appending, so earlier entries are discarded and
        ' the result holds exactly two commands.
        _enrafCommandConfig = New List(Of EnrafCommand)
        _enrafCommandConfig.Add(New EnrafCommand("BB", 1, EnumGaugeValueType.level))
        _enrafCommandConfig.Add(New EnrafCommand("BC", 5, EnumGaugeValueType.waterLevel))
    End Sub

    ''' <summary>
    ''' Same as createDefaultEnrafCommand without the waterLevel entry, leaving one command.
    ''' </summary>
    Public Sub createDefaultEnrafCommandOnlyLevel()
        _enrafCommandConfig = New List(Of EnrafCommand)
        _enrafCommandConfig.Add(New EnrafCommand("BB", 1, EnumGaugeValueType.level))
    End Sub

    ''' <summary>
    ''' Builds the same two commands as createDefaultEnrafCommand but in a new list, leaving the
    ''' stored configuration unchanged.
    ''' </summary>
    Public Function getDefaultEnrafCommand()
        Dim retList As New List(Of EnrafCommand)
        retList.Add(New EnrafCommand("BB", 1, EnumGaugeValueType.level))
        retList.Add(New EnrafCommand("BC", 5, EnumGaugeValueType.waterLevel))

        Return retList
    End Function

    Private _enrafHourCommandConfig As List(Of EnrafCommand)
    <DisplayName("Enraf小时命令定义列表"), JsonProperty()>
    Public Property enrafHourCommandConfig As List(Of EnrafCommand)
        Get
            If _enrafHourCommandConfig Is Nothing Then
                createEmptyEnrafHourCommand()
            End If
            Return _enrafHourCommandConfig
        End Get
        Set(ByVal value As List(Of EnrafCommand))
            _enrafHourCommandConfig = value
        End Set
    End Property

    ''' <summary>
    ''' Also invoked by the getter whenever the hourly list is Nothing.
    ''' </summary>
    Public Sub createEmptyEnrafHourCommand()
        _enrafHourCommandConfig = New List(Of EnrafCommand)
    End Sub

    Public Sub createDefaultEnrafHourCommand()
        ' Replaces the hourly list with a single level command.
        _enrafHourCommandConfig = New List(Of EnrafCommand)
        _enrafHourCommandConfig.Add(New EnrafCommand("BZLP", 24, EnumGaugeValueType.level))
    End Sub
End Class
