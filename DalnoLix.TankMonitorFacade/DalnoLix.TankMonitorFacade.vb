' Declares the enums, callback signature and manager interface shared by the tank-monitor exports,
' plus the settings class and list binder they are configured with. MyProperty keeps the export
' settings and persists them as named values through the PropertyBase store: ready assigns the
' class Guid and loads, and save writes the values back before committing with saveToDB. The
' run-lock pair is kept at machine grade and the other settings at program grade.
' TankFacadeEnumProvider fills a list control with the database types a user can pick.
Imports Lorvinix.Contracts.DBProxy.V1
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule

''' <summary>
''' The first three values are 1, 2 and 4, so they can be combined without overlap; modbus plus OPC
''' gives 5.
''' </summary>
Public Enum FunctionEnum
    modbusFunction = 1
    databaseFunction = 2
    opcFunction = 4
    ''' <summary>
    ''' Not a bit: the licence module under which the licence holds these bits, the output module
    ''' (ExtendModuleEnum.tankMonitorFacade).
    ''' </summary>
    [Function] = 8
End Enum

Public Enum SocketDataTypeEnum
    TankData = 0

End Enum

Public Delegate Sub DConnectionClosed(sender As ClientAgent, message As String)

Public Interface ITankMonitorExportMain : Inherits IPauseable
    Sub raiseEventGlobalMessage(pMessage As String, pMessageStatus As EMMessageStatus)
    ' What the exports read from their manager.
    Property mProperty As MyProperty
    Property mTankFarm As DalnoLix.TankMonitor.TankFarm
    Property mHalt As Boolean

End Interface

Public Enum EMModbusExportDataMode
    ' standard: values in their register type; Int16Mode: a 16-bit share of the min-max range.
    standard = 2
    Int16Mode = 3
End Enum

''' <summary>
''' Each field's initializer matches the default that load passes to getValue, so a key that was
''' never stored ends up with the same value as a new instance.
''' </summary>
Public Class MyProperty : Inherits PropertyBase

    Public mStandAlone As Boolean = False
    Public mRunLockTime As DateTime = DateTime.MinValue
    Public mConnectDatabase As Boolean = False

    ''' <summary>
    ''' The mode is held as an Integer rather than EMModbusExportDataMode, so it stores as a plain
    ''' number; 2 is standard and 3 is Int16Mode.
    ''' </summary>
    Public mModusExportDataMode As Integer = EMModbusExportDataMode.standard
    Public mModbusExportEnable As Boolean = False
    Public mModbusAddress As Integer = 1

    Public mOPCServerEnable As Boolean = False

    Public mDBExportEnable As Boolean = False
    Public mDBExportDBType As String = SupportDb.Access.ToString
    Public mDBExportConnnectionString As String = String.Empty
    Public mDBExportTableName As String = "RealTankData"
    Public mDBExportInterval As Integer = 20
    Public mDBExportTableHaveRef As Boolean = False

    Public mReadInterval As Integer = 2


    ''' <summary>
    ''' Any failure inside load comes back as the returned fail result rather than as a thrown
    ''' exception.
    ''' </summary>
    Public Overrides Function ready() As SuccessFailResult
        mPropertyClass = New Guid("{7D1FB710-1373-4302-BAE4-9542774C464B}")
        Return load()
    End Function

    ''' <summary>
    ''' Shadows hides the base load only when called through a MyProperty reference; a call through
    ''' a PropertyBase reference runs the base version.
    ''' </summary>
    Protected Shadows Function load() As SuccessFailResult
        Try
            ' Values are read in order and converted with CType. If one fails to convert, the
            ' catch returns a fail result, and fields read earlier keep their new values while
            ' later fields keep their previous ones.
            mStandAlone = CType(MyBase.getValue("mStandAlone", Boolean.FalseString, DBReg.GradeEnum.Machine), Boolean)
            ' The time is stored as ticks and rebuilt here, so it round-trips with the Ticks
            ' written by save.
            mRunLockTime = New DateTime(MyBase.getValue("mRunLockTime", DateTime.MinValue.Ticks, DBReg.GradeEnum.Machine))
            mConnectDatabase = CType(MyBase.getValue("mConnectDatabase", Boolean.FalseString, DBReg.GradeEnum.Program), Boolean)
            mModbusExportEnable = CType(MyBase.getValue("mModbusExportEnable", Boolean.FalseString, DBReg.GradeEnum.Program), Boolean)
            mModusExportDataMode = CType(MyBase.getValue("mModusExportDataMode", "2", DBReg.GradeEnum.Program), Integer)
            mModbusAddress = CType(MyBase.getValue("mModbusAddress", "1", DBReg.GradeEnum.Program), Integer)

            mOPCServerEnable = CType(MyBase.getValue("mOPCServerEnable", Boolean.FalseString, DBReg.GradeEnum.Program), Boolean)
            mDBExportEnable = CType(MyBase.getValue("mDBExportEnable", Boolean.FalseString, DBReg.GradeEnum.Program), Boolean)
            mDBExportDBType = CType(MyBase.getValue("mDBExportDBType", SupportDb.Access.ToString, DBReg.GradeEnum.Program), String)
            mDBExportConnnectionString = CType(MyBase.getValue("mDBExportConnnectionString", String.Empty, DBReg.GradeEnum.Program), String)
            mDBExportTableName = CType(MyBase.getValue("mDBExportTableName", "RealTankData", DBReg.GradeEnum.Program), String)
            mDBExportInterval = CType(MyBase.getValue("mDBExportInterval", "20", DBReg.GradeEnum.Program), Integer)
            mDBExportTableHaveRef = CType(MyBase.getValue("mDBExportTableHaveRef", Boolean.FalseString, DBReg.GradeEnum.Program), Boolean)

            Return SuccessFailResult.mSuccessResult
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "MyProperty.load")
            Return SuccessFailResult.createFailResultAutoConcat(My.Resources.rErrImportSettings, ex)
        End Try

    End Function

    ''' <summary>
    ''' With no subkey, every setting is written. With "mRunLock", only the machine-grade pair is
    ''' written. Any other subkey writes nothing, and saveToDB still runs.
    ''' </summary>
    Public Shadows Function save(Optional pSubKey As String = Nothing) As SuccessFailResult

        If pSubKey Is Nothing OrElse pSubKey = "mRunLock" Then
            MyBase.setValue("mStandAlone", mStandAlone, DBReg.GradeEnum.Machine)
            MyBase.setValue("mRunLockTime", mRunLockTime.Ticks, DBReg.GradeEnum.Machine)
        End If

        If pSubKey Is Nothing Then
            MyBase.setValue("mConnectDatabase", mConnectDatabase, DBReg.GradeEnum.Program)

            MyBase.setValue("mModusExportDataMode", mModusExportDataMode, DBReg.GradeEnum.Program)
            MyBase.setValue("mModbusExportEnable", mModbusExportEnable, DBReg.GradeEnum.Program)
            MyBase.setValue("mModbusAddress", mModbusAddress, DBReg.GradeEnum.Program)

            MyBase.setValue("mOPCServerEnable", mOPCServerEnable, DBReg.GradeEnum.Program)

            MyBase.setValue("mDBExportEnable", mDBExportEnable, DBReg.GradeEnum.Program)
            MyBase.setValue("mDBExportDBType", mDBExportDBType, DBReg.GradeEnum.Program)
            MyBase.setValue("mDBExportConnnectionString", mDBExportConnnectionString, DBReg.GradeEnum.Program)
            MyBase.setValue("mDBExportTableName", mDBExportTableName, DBReg.GradeEnum.Program)
            MyBase.setValue("mDBExportInterval", mDBExportInterval, DBReg.GradeEnum.Program)
            MyBase.setValue("mDBExportTableHaveRef", mDBExportTableHaveRef, DBReg.GradeEnum.Program)
        End If

        Return saveToDB()
    End Function
End Class

Public Class TankFacadeEnumProvider : Inherits DalnoLix.Entity.EnumProvider

    ''' <summary>
    ''' Each SupportDb name becomes both the value and the start of the display text. DisplayMember
    ''' and ValueMember are set before DataSource so the binding picks them up, and the first entry
    ''' is then selected.
    ''' </summary>
    Public Sub bindSupportDBType(pListControl As ListControl)
        For Each item As String In [Enum].GetNames(GetType(SupportDb))
            MyBase.add(item & $"{My.Resources.rEmptyOrSpace}{My.Resources.rDatabase}", item)
        Next
        pListControl.DisplayMember = NameOf(Lorvinix.ShareModule.ValueObject.mText)
        pListControl.ValueMember = NameOf(Lorvinix.ShareModule.ValueObject.mValue)
        pListControl.DataSource = m_enumList
        pListControl.SelectedIndex = 0
    End Sub
End Class
