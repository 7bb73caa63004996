' Holds the Modbus TCP server settings (IP, port, auto-IP flag and remark) for one configuration,
' identified by the GUID given to the constructor. The settings are kept in the shared MyHub DBReg
' store at Config grade. load reads each setting under the GUID string, and init, the service
' entry point, only calls load. save writes all four settings and then calls the store's save.
' Disposal holds no resources and only records that it has run.
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitorModel
Imports DalnoLix.TankMonitorFacade.Data
Imports DalnoLix.TankMonitorFacade.Data.ApplicationBaseData
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Public Class ModbusExtendProperty : Implements IArm : Implements ISecretary
    Public mGID As Guid
    Public Sub New(ByVal pConfigGID As Guid)
        mGID = pConfigGID
    End Sub
    Public Property mModbusTcpServerIP As String
    Public Property mModbusTcpServerPort As Integer = 502
    Public Property mModbusTcpServerAutoIP As Boolean = False
    Public Property mModbusTcpServerRemark As String
    ''' <summary>
    ''' 装入
    ''' </summary>
    Public Function load() As Boolean Implements IArm.load
        With MyHub.mBase.mDBReg
            ' Each read passes a third argument (502, empty strings, and the false string for the
            ' flag) that matches the property's initial value.
            mModbusTcpServerPort = .getValue(mGID.ToString, "mModbusTcpServerPort", 502, DBReg.GradeEnum.Config)
            mModbusTcpServerIP = .getValue(mGID.ToString, "mModbusTcpServerIP", "", DBReg.GradeEnum.Config)
            mModbusTcpServerAutoIP = .getValue(mGID.ToString, "mModbusTcpServerAutoIP", Boolean.FalseString, DBReg.GradeEnum.Config)
            mModbusTcpServerRemark = .getValue(mGID.ToString, "mModbusTcpServerRemark", "", DBReg.GradeEnum.Config)
        End With
    End Function
    ''' <summary>
    ''' 保存
    ''' </summary>
    Public Function save() As Boolean Implements IArm.save
        With MyHub.mBase.mDBReg
            .setValue(mGID, "mModbusTcpServerPort", mModbusTcpServerPort, DBReg.GradeEnum.Config)
            .setValue(mGID, "mModbusTcpServerIP", mModbusTcpServerIP, DBReg.GradeEnum.Config)
            .setValue(mGID, "mModbusTcpServerAutoIP", mModbusTcpServerAutoIP, DBReg.GradeEnum.Config)
            .setValue(mGID, "mModbusTcpServerRemark", mModbusTcpServerRemark, DBReg.GradeEnum.Config)
            ' The store's save runs only after all four setValue calls, so the settings are saved
            ' together.
            .save()
        End With
    End Function

#Region "service"
    '''<summary>加载数据
    '''</summary>
    Public Function init() As Boolean Implements ISecretary.init
        Me.load()
    End Function


#End Region


#Region "IDisposable 支持的代码"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes the cleanup branch run at most once, however often Dispose is called.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


#End Region

End Class
