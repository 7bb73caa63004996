' Loads and saves the CIU communication settings as XML next to the executable. loadData
' deserializes CommConfig.xml into mConfigComm or builds defaults when the file is absent.
' saveConfigComm writes the current object back. mConfigComm stays Nothing until loadData runs.
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' 程序配置：CIU 通讯参数(串口、CIU地址、延迟毫秒数、仪表列表)，保存在程序目录的 CommConfig.xml 中。
''' </summary>
Public Class Config_App
    Public Const configFileName As String = "CommConfig.xml"

    Public mConfigComm As Config_CIU

    ''' <summary>
    ''' 协议使用的通讯参数，即 mConfigComm
    ''' </summary>
    Public ReadOnly Property mCurrentCommConfig() As Config_CIU
        Get
            Return mConfigComm
        End Get
    End Property

    Public ReadOnly Property mConfigFilePath() As String
        Get
            ' BaseDirectory is the program folder, not the working directory, so the file is found
            ' however the program is started.
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, configFileName)
        End Get
    End Property

    ''' <summary>
    ''' 读取配置文件；没有文件时使用默认参数(COM1 9600 8N1，CIU地址1，仪表1-50)
    ''' </summary>
    Public Sub loadData()
        If File.Exists(mConfigFilePath) Then
            Using lStream As New FileStream(mConfigFilePath, FileMode.Open, FileAccess.Read)
                mConfigComm = CType(New XmlSerializer(GetType(Config_CIU)).Deserialize(lStream), Config_CIU)
            End Using
        Else
            mConfigComm = New Config_CIU(True)
            With mConfigComm
                .commPort = "COM1"
                .baudRate = 9600
                .parity = IO.Ports.Parity.None
                .dataBits = 8
                .stopBits = IO.Ports.StopBits.One
                .flowCtrl = IO.Ports.Handshake.None
                .fDelayMSecond = 3000
                .fCIUAddress = 1
            End With
        End If
        If mConfigComm.mGaugeList Is Nothing Then
            ' Covers a file saved without a gauge list; the list is taken from a fresh
            ' Config_CIU(True).
            mConfigComm.mGaugeList = New Config_CIU(True).mGaugeList
        End If
    End Sub

    Public Sub saveConfigComm()
        ' FileMode.Create truncates an existing file, so each save rewrites the whole
        ' configuration.
        Using lStream As New FileStream(mConfigFilePath, FileMode.Create, FileAccess.Write)
            Dim lSerializer As New XmlSerializer(GetType(Config_CIU))
            lSerializer.Serialize(lStream, mConfigComm)
        End Using
    End Sub
End Class
