Namespace DsDataTankTaskTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class View_TankDataTableAdapter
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
            tableMapping.DataSetTable = "View_TankData"
            tableMapping.ColumnMappings.Add("fTankGID", "fTankGID")
            tableMapping.ColumnMappings.Add("fGroup", "fGroup")
            tableMapping.ColumnMappings.Add("TankName", "TankName")
            tableMapping.ColumnMappings.Add("ProductName", "ProductName")
            tableMapping.ColumnMappings.Add("LocalTime", "LocalTime")
            tableMapping.ColumnMappings.Add("Level", "Level")
            tableMapping.ColumnMappings.Add("LevelStatus", "LevelStatus")
            tableMapping.ColumnMappings.Add("DisplacerLevel", "DisplacerLevel")
            tableMapping.ColumnMappings.Add("WaterLevel", "WaterLevel")
            tableMapping.ColumnMappings.Add("WaterStatus", "WaterStatus")
            tableMapping.ColumnMappings.Add("Temperature", "Temperature")
            tableMapping.ColumnMappings.Add("TempStatus", "TempStatus")
            tableMapping.ColumnMappings.Add("GasAverageTemp", "GasAverageTemp")
            tableMapping.ColumnMappings.Add("ProductAverageTemp", "ProductAverageTemp")
            tableMapping.ColumnMappings.Add("TC", "TC")
            tableMapping.ColumnMappings.Add("Tambient", "Tambient")
            tableMapping.ColumnMappings.Add("CTSh", "CTSh")
            tableMapping.ColumnMappings.Add("TrefShell", "TrefShell")
            tableMapping.ColumnMappings.Add("VapourTemp", "VapourTemp")
            tableMapping.ColumnMappings.Add("VapourTempStatus", "VapourTempStatus")
            tableMapping.ColumnMappings.Add("ObsTemperature", "ObsTemperature")
            tableMapping.ColumnMappings.Add("Tref", "Tref")
            tableMapping.ColumnMappings.Add("ObsDensity", "ObsDensity")
            tableMapping.ColumnMappings.Add("ObsDensityStatus", "ObsDensityStatus")
            tableMapping.ColumnMappings.Add("RefDensity", "RefDensity")
            tableMapping.ColumnMappings.Add("RefDensityStatus", "RefDensityStatus")
            tableMapping.ColumnMappings.Add("CurrentDensity", "CurrentDensity")
            tableMapping.ColumnMappings.Add("HIMSDensity", "HIMSDensity")
            tableMapping.ColumnMappings.Add("VCF", "VCF")
            tableMapping.ColumnMappings.Add("AvaiableRoom", "AvaiableRoom")
            tableMapping.ColumnMappings.Add("GTOV", "GTOV")
            tableMapping.ColumnMappings.Add("TOV", "TOV")
            tableMapping.ColumnMappings.Add("TOVStatus", "TOVStatus")
            tableMapping.ColumnMappings.Add("GOV", "GOV")
            tableMapping.ColumnMappings.Add("GSV", "GSV")
            tableMapping.ColumnMappings.Add("GSVStatus", "GSVStatus")
            tableMapping.ColumnMappings.Add("GOVStatus", "GOVStatus")
            tableMapping.ColumnMappings.Add("NSV", "NSV")
            tableMapping.ColumnMappings.Add("NSVStatus", "NSVStatus")
            tableMapping.ColumnMappings.Add("TGSV", "TGSV")
            tableMapping.ColumnMappings.Add("TGSVStatus", "TGSVStatus")
            tableMapping.ColumnMappings.Add("MassInAir", "MassInAir")
            tableMapping.ColumnMappings.Add("MandatoryMass", "MandatoryMass")
            tableMapping.ColumnMappings.Add("MassInAirStatus", "MassInAirStatus")
            tableMapping.ColumnMappings.Add("TotalMassStatus", "TotalMassStatus")
            tableMapping.ColumnMappings.Add("TotalMass", "TotalMass")
            tableMapping.ColumnMappings.Add("WaterVolume", "WaterVolume")
            tableMapping.ColumnMappings.Add("MassCorrection", "MassCorrection")
            tableMapping.ColumnMappings.Add("HYCorrectionVol", "HYCorrectionVol")
            tableMapping.ColumnMappings.Add("Flow", "Flow")
            tableMapping.ColumnMappings.Add("TimeToFillEmpty", "TimeToFillEmpty")
            tableMapping.ColumnMappings.Add("TrensStatus", "TrensStatus")
            tableMapping.ColumnMappings.Add("fVapourPres", "fVapourPres")
            tableMapping.ColumnMappings.Add("fVapourPresStatus", "fVapourPresStatus")
            tableMapping.ColumnMappings.Add("fGaugeAddress", "fGaugeAddress")
            tableMapping.ColumnMappings.Add("fProductIndex", "fProductIndex")
            tableMapping.ColumnMappings.Add("fAvaiableProduct", "fAvaiableProduct")
            tableMapping.ColumnMappings.Add("fVapourToLiquidVolumn", "fVapourToLiquidVolumn")
            tableMapping.ColumnMappings.Add("fVCF", "fVCF")
            tableMapping.ColumnMappings.Add("fDCF", "fDCF")
            tableMapping.ColumnMappings.Add("fAutoConversion", "fAutoConversion")
            tableMapping.ColumnMappings.Add("fFlowFitfulCoefficient", "fFlowFitfulCoefficient")
            tableMapping.ColumnMappings.Add("fUseRefDensityRefHand", "fUseRefDensityRefHand")
            tableMapping.ColumnMappings.Add("fWaterLevelHand", "fWaterLevelHand")
            tableMapping.ColumnMappings.Add("fUseProductTemHand", "fUseProductTemHand")
            tableMapping.ColumnMappings.Add("fUseLevelHand", "fUseLevelHand")
            tableMapping.ColumnMappings.Add("fTankFettle", "fTankFettle")
            tableMapping.ColumnMappings.Add("fStatus", "fStatus")
            tableMapping.ColumnMappings.Add("fWarehouse", "fWarehouse")
            tableMapping.ColumnMappings.Add("fGaugeStatus", "fGaugeStatus")
            tableMapping.ColumnMappings.Add("fAlertStatus", "fAlertStatus")
            tableMapping.ColumnMappings.Add("fDisconnection", "fDisconnection")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.MMS_UniteConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT   fTankGID, fGroup, TankName, ProductName, LocalTime, Level, LevelStatus, D"& _ 
                "isplacerLevel, WaterLevel, WaterStatus, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                Temperature, "& _ 
                "TempStatus, GasAverageTemp, ProductAverageTemp, TC, Tambient, CTSh, TrefShell, Va"& _ 
                "pourTemp, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                VapourTempStatus, ObsTemperature, Tref, ObsDensity, ObsDensityStatus, RefDen"& _ 
                "sity, RefDensityStatus, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                CurrentDensity, HIMSDensity, VCF, AvaiableR"& _ 
                "oom, GTOV, TOV, TOVStatus, GOV, GSV, GSVStatus, GOVStatus, NSV, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"    "& _ 
                "            NSVStatus, TGSV, TGSVStatus, MassInAir, MandatoryMass, MassInAirStatus,"& _ 
                " TotalMassStatus, TotalMass, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                WaterVolume, MassCorrection, HYCorrectionVol, Flow, "& _ 
                "TimeToFillEmpty, TrensStatus, fVapourPres, fVapourPresStatus, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  "& _ 
                "              fGaugeAddress, fProductIndex, fAvaiableProduct, fVapourToLiquidVolum"& _ 
                "n, fVCF, fDCF, fAutoConversion, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fFlowFitfulCoefficient, fUseRefDensityRefHand, fWaterLevelHand, f"& _ 
                "UseProductTemHand, fUseLevelHand, fTankFettle, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fStatus, fWarehouse, fGaugeStatus, fAlertSt"& _ 
                "atus, fDisconnection"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM      View_TankData"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY TankName"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = New Global.System.Data.SqlClient.SqlConnection(My.MySettings.Default.MMS_Unite_SourceConnectionString)
            Me._commandCollection(1).CommandText = "SELECT AvaiableRoom, CTSh, CurrentDensity, DisplacerLevel, Flow, GOV, GOVStatus, GS"& _ 
                "V, GSVStatus, GTOV, GasAverageTemp, HIMSDensity, HYCorrectionVol, Level, LevelSt"& _ 
                "atus, LocalTime, MandatoryMass, MassCorrection, MassInAir, MassInAirStatus, NSV,"& _ 
                " NSVStatus, ObsDensity, ObsDensityStatus, ObsTemperature, ProductAverageTemp, Pr"& _ 
                "oductName, RefDensity, RefDensityStatus, TC, TGSV, TGSVStatus, TOV, TOVStatus, Ta"& _ 
                "mbient, TankName, TempStatus, Temperature, TimeToFillEmpty, TotalMass, TotalMass"& _ 
                "Status, Tref, TrefShell, TrensStatus, VCF, VapourTemp, VapourTempStatus, WaterLev"& _ 
                "el, WaterStatus, WaterVolume, " & _ 
                "fAlertStatus, fAutoConversion, fAvaiableProduct, fDCF, " & _ 
                "fDisconnection, fFlowFitfulCoefficient, fGaugeAddress, fGaugeStatus, fGroup, fPr" & _ 
                "oductIndex, fStatus, fTankFettle, fTankGID, fUseLevelHand, fUseProductTemHand, fU" & _ 
                "seRefDensityRefHand, fVCF, fVapourPres, fVapourPresStatus, fVapourToLiquidVolumn," & _ 
                " fWarehouse, fWaterLevelHand FROM View_TankData WHERE (fStatus = @fStatus) ORDER "& _ 
                "BY TankName"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fStatus", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "fStatus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = New Global.System.Data.SqlClient.SqlConnection(My.MySettings.Default.MMS_Unite_SourceConnectionString)
            Me._commandCollection(2).CommandText = "dbo.mms_tankMonitor_getTankView"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@groupName", Global.System.Data.SqlDbType.NVarChar, 50, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@fStatus", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DsDataTankTask.View_TankDataDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DsDataTankTask.View_TankDataDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DsDataTankTask.View_TankDataDataTable = New DsDataTankTask.View_TankDataDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByfStatus(ByVal dataTable As DsDataTankTask.View_TankDataDataTable, ByVal fStatus As Integer) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fStatus,Integer)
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
        Public Overloads Overridable Function GetDataByfStatus(ByVal fStatus As Integer) As DsDataTankTask.View_TankDataDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(fStatus,Integer)
            Dim dataTable As DsDataTankTask.View_TankDataDataTable = New DsDataTankTask.View_TankDataDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByGroupName(ByVal dataTable As DsDataTankTask.View_TankDataDataTable, ByVal groupName As String, ByVal fStatus As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (groupName Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(groupName,String)
            End If
            If (fStatus.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(fStatus.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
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
        Public Overloads Overridable Function GetDataByGroupName(ByVal groupName As String, ByVal fStatus As Global.System.Nullable(Of Integer)) As DsDataTankTask.View_TankDataDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (groupName Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(groupName,String)
            End If
            If (fStatus.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(fStatus.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As DsDataTankTask.View_TankDataDataTable = New DsDataTankTask.View_TankDataDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class View_TankTaskTableAdapter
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
            tableMapping.DataSetTable = "View_TankTask"
            tableMapping.ColumnMappings.Add("fGID", "fGID")
            tableMapping.ColumnMappings.Add("fTankName", "fTankName")
            tableMapping.ColumnMappings.Add("fTaskType", "fTaskType")
            tableMapping.ColumnMappings.Add("fBeginTime", "fBeginTime")
            tableMapping.ColumnMappings.Add("fAutoBegin", "fAutoBegin")
            tableMapping.ColumnMappings.Add("fEndTime", "fEndTime")
            tableMapping.ColumnMappings.Add("fAutoEnd", "fAutoEnd")
            tableMapping.ColumnMappings.Add("fTaskPassword", "fTaskPassword")
            tableMapping.ColumnMappings.Add("fEndFlag", "fEndFlag")
            tableMapping.ColumnMappings.Add("fBeginOperator", "fBeginOperator")
            tableMapping.ColumnMappings.Add("fEndOperator", "fEndOperator")
            tableMapping.ColumnMappings.Add("fBeginSubGID", "fBeginSubGID")
            tableMapping.ColumnMappings.Add("fEndSubGID", "fEndSubGID")
            tableMapping.ColumnMappings.Add("fProductName", "fProductName")
            tableMapping.ColumnMappings.Add("fWaste", "fWaste")
            tableMapping.ColumnMappings.Add("fLevelChange", "fLevelChange")
            tableMapping.ColumnMappings.Add("fProductTemChange", "fProductTemChange")
            tableMapping.ColumnMappings.Add("fproductDensityChange", "fproductDensityChange")
            tableMapping.ColumnMappings.Add("fGOVChange", "fGOVChange")
            tableMapping.ColumnMappings.Add("fGSVChange", "fGSVChange")
            tableMapping.ColumnMappings.Add("fNSVChange", "fNSVChange")
            tableMapping.ColumnMappings.Add("fTGSVChange", "fTGSVChange")
            tableMapping.ColumnMappings.Add("fMassInAirChange", "fMassInAirChange")
            tableMapping.ColumnMappings.Add("fTotalMassChange", "fTotalMassChange")
            tableMapping.ColumnMappings.Add("fAutoTask", "fAutoTask")
            tableMapping.ColumnMappings.Add("fRemark", "fRemark")
            tableMapping.ColumnMappings.Add("fMassInAir", "fMassInAir")
            tableMapping.ColumnMappings.Add("fTGSV", "fTGSV")
            tableMapping.ColumnMappings.Add("fLevel", "fLevel")
            tableMapping.ColumnMappings.Add("fWaterLevel", "fWaterLevel")
            tableMapping.ColumnMappings.Add("fTemperature", "fTemperature")
            tableMapping.ColumnMappings.Add("fGasAverageTemp", "fGasAverageTemp")
            tableMapping.ColumnMappings.Add("fProductAverageTemp", "fProductAverageTemp")
            tableMapping.ColumnMappings.Add("fTC", "fTC")
            tableMapping.ColumnMappings.Add("fTambient", "fTambient")
            tableMapping.ColumnMappings.Add("fCTSh", "fCTSh")
            tableMapping.ColumnMappings.Add("fTrefShell", "fTrefShell")
            tableMapping.ColumnMappings.Add("fVapourTemp", "fVapourTemp")
            tableMapping.ColumnMappings.Add("fObsTemperature", "fObsTemperature")
            tableMapping.ColumnMappings.Add("fTref", "fTref")
            tableMapping.ColumnMappings.Add("fObsDensity", "fObsDensity")
            tableMapping.ColumnMappings.Add("fRefDensity", "fRefDensity")
            tableMapping.ColumnMappings.Add("fCurrentDensity", "fCurrentDensity")
            tableMapping.ColumnMappings.Add("fHIMSDensity", "fHIMSDensity")
            tableMapping.ColumnMappings.Add("fVCF", "fVCF")
            tableMapping.ColumnMappings.Add("fAvaiableRoom", "fAvaiableRoom")
            tableMapping.ColumnMappings.Add("fAvaiableProduct", "fAvaiableProduct")
            tableMapping.ColumnMappings.Add("fGTOV", "fGTOV")
            tableMapping.ColumnMappings.Add("fTOV", "fTOV")
            tableMapping.ColumnMappings.Add("fGOV", "fGOV")
            tableMapping.ColumnMappings.Add("fGSV", "fGSV")
            tableMapping.ColumnMappings.Add("fNSV", "fNSV")
            tableMapping.ColumnMappings.Add("fMandatoryMass", "fMandatoryMass")
            tableMapping.ColumnMappings.Add("fTotalMass", "fTotalMass")
            tableMapping.ColumnMappings.Add("fMassCorrection", "fMassCorrection")
            tableMapping.ColumnMappings.Add("fWaterVolume", "fWaterVolume")
            tableMapping.ColumnMappings.Add("fHYCorrectionVol", "fHYCorrectionVol")
            tableMapping.ColumnMappings.Add("fFlow", "fFlow")
            tableMapping.ColumnMappings.Add("fVapourPres", "fVapourPres")
            tableMapping.ColumnMappings.Add("fTankGID", "fTankGID")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.MMS_UniteConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT   fGID, fTankName, fTaskType, fBeginTime, fAutoBegin, fEndTime, fAutoEnd, f"& _ 
                "TaskPassword, fEndFlag, fBeginOperator, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fEndOperator, fBeginSubGID, fEndSub"& _ 
                "GID, fProductName, fWaste, fLevelChange, fProductTemChange, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fp"& _ 
                "roductDensityChange, fGOVChange, fGSVChange, fNSVChange, fTGSVChange, fMassInAirCh"& _ 
                "ange, fTotalMassChange, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fAutoTask, fRemark, fMassInAir, fTGSV, fLevel, fWaterL"& _ 
                "evel, fTemperature, fGasAverageTemp, fProductAverageTemp, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fTC, fTambient"& _ 
                ", fCTSh, fTrefShell, fVapourTemp, fObsTemperature, fTref, fObsDensity, fRefDensity"& _ 
                ", fCurrentDensity, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fHIMSDensity, fVCF, fAvaiableRoom, fAvaiableProduct, fGTOV, fTOV, fGOV"& _ 
                ", fGSV, fNSV, fMandatoryMass, fTotalMass, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                fMassCorrection, fWaterVolume, fHYCorrec"& _ 
                "tionVol, fVapourPres, fTankGID, fFlow"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM      View_TankTask"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DsDataTankTask.View_TankTaskDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DsDataTankTask.View_TankTaskDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DsDataTankTask.View_TankTaskDataTable = New DsDataTankTask.View_TankTaskDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
