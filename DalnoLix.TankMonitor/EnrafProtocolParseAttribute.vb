' Defines the attribute that tags Enraf response parser classes, and the abstract base those
' parsers derive from.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 液位仪通讯协议解析
''' </summary>
''' <remarks></remarks>
<System.AttributeUsage(System.AttributeTargets.Class Or System.AttributeTargets.Struct, AllowMultiple:=True, Inherited:=True)> _
Public Class EnrafProtocolParseAttribute
    Inherits Attribute

    Public mTypeOfProtocol As Char
    Public mTypeOfInstrument As Char
    Public mTypeOfRecord As Char
    Public mZCommand As String = String.Empty
    ''' <summary>
    ''' Each parser in these files is tagged with instrument 'B', record 'Z' and its own command
    ''' string. AllowMultiple lets one class carry several tags, and Inherited passes tags on to
    ''' subclasses.
    ''' </summary>
    Public Sub New(ByVal pTypeOfInstrument As Char, pTypeOfRecord As Char, Optional pZCommand As String = "")
        mTypeOfInstrument = pTypeOfInstrument
        mTypeOfRecord = pTypeOfRecord
        mZCommand = pZCommand
    End Sub

End Class


Public MustInherit Class EnrafProtocolParseBase
    Inherits ProtocolParseBase

    Protected mGauge As GaugeEnraf

    Public MustOverride Sub parse(pGauge As GaugeEnraf, pPacket As PacketEnrafResponse)


    Protected Sub New()

    End Sub


    ''' <summary>
    ''' Dispose only drops the gauge reference.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        mGauge = Nothing
    End Sub

End Class
