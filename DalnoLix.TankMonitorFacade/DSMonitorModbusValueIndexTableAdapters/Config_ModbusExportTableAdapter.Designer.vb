Option Strict Off
Option Explicit On

Namespace DSMonitorModbusValueIndexTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class Config_ModbusExportTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "Config_ModbusExport"
            tableMapping.ColumnMappings.Add("fModuleType", "fModuleType")
            tableMapping.ColumnMappings.Add("fFieldName", "fFieldName")
            tableMapping.ColumnMappings.Add("fIndex", "fIndex")
            tableMapping.ColumnMappings.Add("fUnitAdjust", "fUnitAdjust")
            tableMapping.ColumnMappings.Add("fMax", "fMax")
            tableMapping.ColumnMappings.Add("fMin", "fMin")
            tableMapping.ColumnMappings.Add("fRemark", "fRemark")
            tableMapping.ColumnMappings.Add("fCreator", "fCreator")
            tableMapping.ColumnMappings.Add("fCreatTime", "fCreatTime")
            tableMapping.ColumnMappings.Add("fUpdator", "fUpdator")
            tableMapping.ColumnMappings.Add("fUpdatTime", "fUpdatTime")
            tableMapping.ColumnMappings.Add("fStamp", "fStamp")
            tableMapping.ColumnMappings.Add("fMachineGID", "fMachineGID")
            tableMapping.ColumnMappings.Add("fGID", "fGID")
            tableMapping.ColumnMappings.Add("fPrecision", "fPrecision")
            tableMapping.ColumnMappings.Add("fGlobal", "fGlobal")
            tableMapping.ColumnMappings.Add("fFieldDataType", "fFieldDataType")
            tableMapping.ColumnMappings.Add("fObjectGID", "fObjectGID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [Config_ModbusExport] WHERE (([fStamp] = @Original_fStamp) AND ([fGI"& _ 
                "D] = @Original_fGID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_fStamp", Global.System.Data.SqlDbType.Timestamp, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fStamp", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_fGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [Config_ModbusExport] ([fModuleType], [fFieldName], [fIndex], [fUnit"& _ 
                "Adjust], [fMax], [fMin], [fRemark], [fCreator], [fCreatTime], [fUpdator], [fUpd"& _ 
                "atTime], [fMachineGID], [fGID], [fPrecision], [fGlobal], [fFieldDataType], [fObj"& _ 
                "ectGID]) VALUES (@fModuleType, @fFieldName, @fIndex, @fUnitAdjust, @fMax, @fMin,"& _ 
                " @fRemark, @fCreator, @fCreatTime, @fUpdator, @fUpdatTime, @fMachineGID, @fGID, "& _ 
                "@fPrecision, @fGlobal, @fFieldDataType, @fObjectGID);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT fModu"& _ 
                "leType, fFieldName, fIndex, fUnitAdjust, fMax, fMin, fRemark, fCreator, fCreatTim"& _ 
                "e, fUpdator, fUpdatTime, fStamp, fMachineGID, fGID, fPrecision, fGlobal, fFieldD"& _ 
                "ataType, fObjectGID FROM Config_ModbusExport WHERE (fGID = @fGID)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fModuleType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fModuleType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fFieldName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fFieldName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fIndex", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fIndex", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUnitAdjust", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUnitAdjust", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMax", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMax", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMin", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMin", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fRemark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fRemark", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fCreator", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fCreator", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fCreatTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fCreatTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUpdator", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUpdator", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUpdatTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUpdatTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMachineGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMachineGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fPrecision", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fPrecision", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fGlobal", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGlobal", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fFieldDataType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fFieldDataType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fObjectGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fObjectGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [Config_ModbusExport] SET [fModuleType] = @fModuleType, [fFieldName] = @fF"& _ 
                "ieldName, [fIndex] = @fIndex, [fUnitAdjust] = @fUnitAdjust, [fMax] = @fMax, [fMi"& _ 
                "n] = @fMin, [fRemark] = @fRemark, [fCreator] = @fCreator, [fCreatTime] = @fCreat"& _ 
                "Time, [fUpdator] = @fUpdator, [fUpdatTime] = @fUpdatTime, [fMachineGID] = @fMach"& _ 
                "ineGID, [fGID] = @fGID, [fPrecision] = @fPrecision, [fGlobal] = @fGlobal, [fFiel"& _ 
                "dDataType] = @fFieldDataType, [fObjectGID] = @fObjectGID WHERE (([fStamp] = @Ori"& _ 
                "ginal_fStamp) AND ([fGID] = @Original_fGID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT fModuleTy"& _ 
                "pe, fFieldName, fIndex, fUnitAdjust, fMax, fMin, fRemark, fCreator, fCreatTime, "& _ 
                "fUpdator, fUpdatTime, fStamp, fMachineGID, fGID, fPrecision, fGlobal, fFieldData"& _ 
                "Type, fObjectGID FROM Config_ModbusExport WHERE (fGID = @fGID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fModuleType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fModuleType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fFieldName", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fFieldName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fIndex", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fIndex", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUnitAdjust", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUnitAdjust", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMax", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMax", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMin", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMin", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fRemark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fRemark", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fCreator", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fCreator", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fCreatTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fCreatTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUpdator", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUpdator", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fUpdatTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fUpdatTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMachineGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fMachineGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fPrecision", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fPrecision", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fGlobal", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGlobal", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fFieldDataType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fFieldDataType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fObjectGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fObjectGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_fStamp", Global.System.Data.SqlDbType.Timestamp, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fStamp", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_fGID", Global.System.Data.SqlDbType.UniqueIdentifier, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "fGID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = MyHub.mBase.connectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT   fModuleType, fFieldName, fIndex, fUnitAdjust, fMax, fMin, fRemark, fCrea"& _ 
                "tor, fCreatTime, fUpdator, fUpdatTime, fStamp, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fMachineGID, fGID, fPrecision, fG"& _ 
                "lobal, fFieldDataType, fObjectGID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM      Config_ModbusExport"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT fCreatTime, fCreator, fFieldDataType, fFieldName, fGID, fGlobal, fIndex, fM"& _ 
                "achineGID, fMax, fMin, fModuleType, fObjectGID, fPrecision, fRemark, fStamp, fUn"& _ 
                "itAdjust, fUpdatTime, fUpdator FROM Config_ModbusExport WHERE (fModuleType = @fM"& _ 
                "oduleType) AND (fIndex > @fBeginIndex) AND (fIndex < @fEndIndex) AND (fMachineGI"& _ 
                "D = @fMachineGID) OR (fModuleType = @fModuleType) AND (fIndex > @fBeginIndex) AN"& _ 
                "D (fIndex < @fEndIndex) "
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fModuleType", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "fModuleType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fBeginIndex", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "fIndex", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fEndIndex", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "fIndex", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMachineGID", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "fMachineGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT fCreatTime, fCreator, fFieldDataType, fFieldName, fGID, fGlobal, fIndex, f"& _ 
                "MachineGID, fMax, fMin, fModuleType, fObjectGID, fPrecision, fRemark, fStamp, fU"& _ 
                "nitAdjust, fUpdatTime, fUpdator FROM Config_ModbusExport WHERE (fModuleType = @f"& _ 
                "ModuleType) AND (fMachineGID = @fMachineGID) OR (fModuleType = @fModuleType)  O"& _ 
                "RDER BY fIndex"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fModuleType", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "fModuleType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fMachineGID", Global.System.Data.SqlDbType.UniqueIdentifier, 16, Global.System.Data.ParameterDirection.Input, 0, 0, "fMachineGID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DSMonitorModbusValueIndex.Config_ModbusExportDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable = New DSMonitorModbusValueIndex.Config_ModbusExportDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function fillByIndex(ByVal dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable, ByVal fModuleType As Integer, ByVal fBeginIndex As Integer, ByVal fEndIndex As Integer, ByVal fMachineGID As Global.System.Guid) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fModuleType,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(fBeginIndex,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(fEndIndex,Integer)
            Me.Adapter.SelectCommand.Parameters(3).Value = CType(fMachineGID,System.Guid)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function getByIndex(ByVal fModuleType As Integer, ByVal fBeginIndex As Integer, ByVal fEndIndex As Integer, ByVal fMachineGID As Global.System.Guid) As DSMonitorModbusValueIndex.Config_ModbusExportDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fModuleType,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(fBeginIndex,Integer)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(fEndIndex,Integer)
            Me.Adapter.SelectCommand.Parameters(3).Value = CType(fMachineGID,System.Guid)
            Dim dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable = New DSMonitorModbusValueIndex.Config_ModbusExportDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function fillByModule(ByVal dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable, ByVal fModuleType As Integer, ByVal fMachineGID As Global.System.Guid) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fModuleType,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(fMachineGID,System.Guid)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], false)>  _
        Public Overloads Overridable Function getByModule(ByVal fModuleType As Integer, ByVal fMachineGID As Global.System.Guid) As DSMonitorModbusValueIndex.Config_ModbusExportDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fModuleType,Integer)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(fMachineGID,System.Guid)
            Dim dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable = New DSMonitorModbusValueIndex.Config_ModbusExportDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DSMonitorModbusValueIndex.Config_ModbusExportDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DSMonitorModbusValueIndex) As Integer
            Return Me.Adapter.Update(dataSet, "Config_ModbusExport")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_fStamp() As Byte, ByVal Original_fGID As Global.System.Guid) As Integer
            If (Original_fStamp Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_fStamp")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_fStamp,Byte())
            End If
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_fGID,System.Guid)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal fModuleType As Integer, ByVal fFieldName As String, ByVal fIndex As Integer, ByVal fUnitAdjust As Double, ByVal fMax As Double, ByVal fMin As Double, ByVal fRemark As String, ByVal fCreator As String, ByVal fCreatTime As Date, ByVal fUpdator As String, ByVal fUpdatTime As Date, ByVal fMachineGID As Global.System.Guid, ByVal fGID As Global.System.Guid, ByVal fPrecision As Integer, ByVal fGlobal As Boolean, ByVal fFieldDataType As String, ByVal fObjectGID As Global.System.Guid) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(fModuleType,Integer)
            If (fFieldName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fFieldName")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(fFieldName,String)
            End If
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(fIndex,Integer)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(fUnitAdjust,Double)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(fMax,Double)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(fMin,Double)
            If (fRemark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fRemark")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(fRemark,String)
            End If
            If (fCreator Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fCreator")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(fCreator,String)
            End If
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(fCreatTime,Date)
            If (fUpdator Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fUpdator")
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(fUpdator,String)
            End If
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(fUpdatTime,Date)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(fMachineGID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(fGID,System.Guid)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(fPrecision,Integer)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(fGlobal,Boolean)
            If (fFieldDataType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fFieldDataType")
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(fFieldDataType,String)
            End If
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(fObjectGID,System.Guid)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal fModuleType As Integer, ByVal fFieldName As String, ByVal fIndex As Integer, ByVal fUnitAdjust As Double, ByVal fMax As Double, ByVal fMin As Double, ByVal fRemark As String, ByVal fCreator As String, ByVal fCreatTime As Date, ByVal fUpdator As String, ByVal fUpdatTime As Date, ByVal fMachineGID As Global.System.Guid, ByVal fGID As Global.System.Guid, ByVal fPrecision As Integer, ByVal fGlobal As Boolean, ByVal fFieldDataType As String, ByVal fObjectGID As Global.System.Guid, ByVal Original_fStamp() As Byte, ByVal Original_fGID As Global.System.Guid) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(fModuleType,Integer)
            If (fFieldName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fFieldName")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(fFieldName,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(fIndex,Integer)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(fUnitAdjust,Double)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(fMax,Double)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(fMin,Double)
            If (fRemark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fRemark")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(fRemark,String)
            End If
            If (fCreator Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fCreator")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(fCreator,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(fCreatTime,Date)
            If (fUpdator Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fUpdator")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(fUpdator,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(fUpdatTime,Date)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(fMachineGID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(fGID,System.Guid)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(fPrecision,Integer)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(fGlobal,Boolean)
            If (fFieldDataType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("fFieldDataType")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(fFieldDataType,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(fObjectGID,System.Guid)
            If (Original_fStamp Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_fStamp")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_fStamp,Byte())
            End If
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Original_fGID,System.Guid)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal fModuleType As Integer, ByVal fFieldName As String, ByVal fIndex As Integer, ByVal fUnitAdjust As Double, ByVal fMax As Double, ByVal fMin As Double, ByVal fRemark As String, ByVal fCreator As String, ByVal fCreatTime As Date, ByVal fUpdator As String, ByVal fUpdatTime As Date, ByVal fMachineGID As Global.System.Guid, ByVal fPrecision As Integer, ByVal fGlobal As Boolean, ByVal fFieldDataType As String, ByVal fObjectGID As Global.System.Guid, ByVal Original_fStamp() As Byte, ByVal Original_fGID As Global.System.Guid) As Integer
            Return Me.Update(fModuleType, fFieldName, fIndex, fUnitAdjust, fMax, fMin, fRemark, fCreator, fCreatTime, fUpdator, fUpdatTime, fMachineGID, Original_fGID, fPrecision, fGlobal, fFieldDataType, fObjectGID, Original_fStamp, Original_fGID)
        End Function
    End Class
    
End Namespace
