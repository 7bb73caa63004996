Option Strict Off
Option Explicit On

Namespace DSSendPlanTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class SendCarFormTableAdapter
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
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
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
            tableMapping.DataSetTable = "SendCarForm"
            tableMapping.ColumnMappings.Add("SendCarID", "SendCarID")
            tableMapping.ColumnMappings.Add("SendCarID1", "SendCarID1")
            tableMapping.ColumnMappings.Add("SendCarID2", "SendCarID2")
            tableMapping.ColumnMappings.Add("SerialNo", "SerialNo")
            tableMapping.ColumnMappings.Add("No1", "No1")
            tableMapping.ColumnMappings.Add("No2", "No2")
            tableMapping.ColumnMappings.Add("ProviderID", "ProviderID")
            tableMapping.ColumnMappings.Add("GoodsID", "GoodsID")
            tableMapping.ColumnMappings.Add("CustomerID", "CustomerID")
            tableMapping.ColumnMappings.Add("BeginDate", "BeginDate")
            tableMapping.ColumnMappings.Add("EndDate", "EndDate")
            tableMapping.ColumnMappings.Add("PlanAmount", "PlanAmount")
            tableMapping.ColumnMappings.Add("CurrentAmount", "CurrentAmount")
            tableMapping.ColumnMappings.Add("SendAmount", "SendAmount")
            tableMapping.ColumnMappings.Add("monMergeOut", "monMergeOut")
            tableMapping.ColumnMappings.Add("monMergeIn", "monMergeIn")
            tableMapping.ColumnMappings.Add("SendDataType", "SendDataType")
            tableMapping.ColumnMappings.Add("PlanType", "PlanType")
            tableMapping.ColumnMappings.Add("Remark", "Remark")
            tableMapping.ColumnMappings.Add("nvarCreateCode", "nvarCreateCode")
            tableMapping.ColumnMappings.Add("dtCreateTime", "dtCreateTime")
            tableMapping.ColumnMappings.Add("State", "State")
            tableMapping.ColumnMappings.Add("OperatorID", "OperatorID")
            tableMapping.ColumnMappings.Add("OperateTime", "OperateTime")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[SendCarForm] WHERE (([SendCarID] = @Original_SendCarID) AND ((@" & _ 
                "IsNull_SendCarID1 = 1 AND [SendCarID1] IS NULL) OR ([SendCarID1] = @Original_Sen"& _ 
                "dCarID1)) AND ((@IsNull_SendCarID2 = 1 AND [SendCarID2] IS NULL) OR ([SendCarID2"& _ 
                "] = @Original_SendCarID2)) AND ([SerialNo] = @Original_SerialNo) AND ([No1] = @Or"& _ 
                "iginal_No1) AND ([No2] = @Original_No2) AND ([ProviderID] = @Original_ProviderID"& _ 
                ") AND ([GoodsID] = @Original_GoodsID) AND ([CustomerID] = @Original_CustomerID) "& _ 
                "AND ([BeginDate] = @Original_BeginDate) AND ([EndDate] = @Original_EndDate) AND ("& _ 
                "[PlanAmount] = @Original_PlanAmount) AND ([CurrentAmount] = @Original_CurrentAmo"& _ 
                "unt) AND ([SendAmount] = @Original_SendAmount) AND ([monMergeOut] = @Original_mo"& _ 
                "nMergeOut) AND ([monMergeIn] = @Original_monMergeIn) AND ([SendDataType] = @Origi"& _ 
                "nal_SendDataType) AND ([PlanType] = @Original_PlanType) AND ([Remark] = @Origina"& _ 
                "l_Remark) AND ([nvarCreateCode] = @Original_nvarCreateCode) AND ([dtCreateTime] ="& _ 
                " @Original_dtCreateTime) AND ((@IsNull_State = 1 AND [State] IS NULL) OR ([State]"& _ 
                " = @Original_State)) AND ([OperatorID] = @Original_OperatorID) AND ([OperateTime]"& _ 
                " = @Original_OperateTime))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SerialNo", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SerialNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_No1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_No2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ProviderID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProviderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GoodsID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GoodsID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CustomerID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CustomerID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_BeginDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BeginDate", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndDate", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PlanAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CurrentAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CurrentAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_monMergeOut", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeOut", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_monMergeIn", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeIn", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendDataType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendDataType", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PlanType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanType", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Remark", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_nvarCreateCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarCreateCode", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_dtCreateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtCreateTime", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OperatorID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperatorID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OperateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperateTime", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[SendCarForm] ([SendCarID1], [SendCarID2], [SerialNo], [No1], ["& _ 
                "No2], [ProviderID], [GoodsID], [CustomerID], [BeginDate], [EndDate], [PlanAmount]"& _ 
                ", [CurrentAmount], [SendAmount], [monMergeOut], [monMergeIn], [SendDataType], [Pl"& _ 
                "anType], [Remark], [nvarCreateCode], [dtCreateTime], [State], [OperatorID], [Oper"& _ 
                "ateTime]) VALUES (@SendCarID1, @SendCarID2, @SerialNo, @No1, @No2, @ProviderID, @"& _ 
                "GoodsID, @CustomerID, @BeginDate, @EndDate, @PlanAmount, @CurrentAmount, @SendAmo"& _ 
                "unt, @monMergeOut, @monMergeIn, @SendDataType, @PlanType, @Remark, @nvarCreateCod"& _ 
                "e, @dtCreateTime, @State, @OperatorID, @OperateTime);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SendCarID, Se"& _ 
                "ndCarID1, SendCarID2, SerialNo, No1, No2, ProviderID, GoodsID, CustomerID, BeginD"& _ 
                "ate, EndDate, PlanAmount, CurrentAmount, SendAmount, monMergeOut, monMergeIn, Sen"& _ 
                "dDataType, PlanType, Remark, nvarCreateCode, dtCreateTime, State, OperatorID, Ope"& _ 
                "rateTime FROM SendCarForm WHERE (SendCarID = SCOPE_IDENTITY())"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SerialNo", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SerialNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@No1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@No2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProviderID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProviderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GoodsID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GoodsID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CustomerID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@BeginDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BeginDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PlanAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CurrentAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CurrentAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@monMergeOut", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeOut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@monMergeIn", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeIn", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendDataType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendDataType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PlanType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Remark", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nvarCreateCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarCreateCode", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@dtCreateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtCreateTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OperatorID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperatorID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OperateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperateTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[SendCarForm] SET [SendCarID1] = @SendCarID1, [SendCarID2] = @SendCa"& _ 
                "rID2, [SerialNo] = @SerialNo, [No1] = @No1, [No2] = @No2, [ProviderID] = @Provid"& _ 
                "erID, [GoodsID] = @GoodsID, [CustomerID] = @CustomerID, [BeginDate] = @BeginDate"& _ 
                ", [EndDate] = @EndDate, [PlanAmount] = @PlanAmount, [CurrentAmount] = @CurrentAmo"& _ 
                "unt, [SendAmount] = @SendAmount, [monMergeOut] = @monMergeOut, [monMergeIn] = @mo"& _ 
                "nMergeIn, [SendDataType] = @SendDataType, [PlanType] = @PlanType, [Remark] = @Rem"& _ 
                "ark, [nvarCreateCode] = @nvarCreateCode, [dtCreateTime] = @dtCreateTime, [State] ="& _ 
                " @State, [OperatorID] = @OperatorID, [OperateTime] = @OperateTime WHERE (([SendCa"& _ 
                "rID] = @Original_SendCarID) AND ((@IsNull_SendCarID1 = 1 AND [SendCarID1] IS NULL"& _ 
                ") OR ([SendCarID1] = @Original_SendCarID1)) AND ((@IsNull_SendCarID2 = 1 AND [Sen"& _ 
                "dCarID2] IS NULL) OR ([SendCarID2] = @Original_SendCarID2)) AND ([SerialNo] = @Or"& _ 
                "iginal_SerialNo) AND ([No1] = @Original_No1) AND ([No2] = @Original_No2) AND ([Pr"& _ 
                "oviderID] = @Original_ProviderID) AND ([GoodsID] = @Original_GoodsID) AND ([Custo"& _ 
                "merID] = @Original_CustomerID) AND ([BeginDate] = @Original_BeginDate) AND ([EndD"& _ 
                "ate] = @Original_EndDate) AND ([PlanAmount] = @Original_PlanAmount) AND ([Current"& _ 
                "Amount] = @Original_CurrentAmount) AND ([SendAmount] = @Original_SendAmount) AND "& _ 
                "([monMergeOut] = @Original_monMergeOut) AND ([monMergeIn] = @Original_monMergeIn"& _ 
                ") AND ([SendDataType] = @Original_SendDataType) AND ([PlanType] = @Original_PlanT"& _ 
                "ype) AND ([Remark] = @Original_Remark) AND ([nvarCreateCode] = @Original_nvarCrea"& _ 
                "teCode) AND ([dtCreateTime] = @Original_dtCreateTime) AND ((@IsNull_State = 1 AND"& _ 
                " [State] IS NULL) OR ([State] = @Original_State)) AND ([OperatorID] = @Original_Op"& _ 
                "eratorID) AND ([OperateTime] = @Original_OperateTime));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SendCarID,"& _ 
                " SendCarID1, SendCarID2, SerialNo, No1, No2, ProviderID, GoodsID, CustomerID, Beg"& _ 
                "inDate, EndDate, PlanAmount, CurrentAmount, SendAmount, monMergeOut, monMergeIn, "& _ 
                "SendDataType, PlanType, Remark, nvarCreateCode, dtCreateTime, State, OperatorID, "& _ 
                "OperateTime FROM SendCarForm WHERE (SendCarID = @SendCarID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SerialNo", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SerialNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@No1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@No2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No2", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProviderID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProviderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GoodsID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GoodsID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CustomerID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@BeginDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BeginDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EndDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndDate", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PlanAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CurrentAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CurrentAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendAmount", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@monMergeOut", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeOut", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@monMergeIn", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeIn", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendDataType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendDataType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PlanType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanType", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Remark", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nvarCreateCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarCreateCode", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@dtCreateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtCreateTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OperatorID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperatorID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@OperateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperateTime", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendCarID2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SerialNo", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SerialNo", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_No1", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No1", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_No2", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "No2", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ProviderID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ProviderID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GoodsID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GoodsID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CustomerID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CustomerID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_BeginDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BeginDate", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EndDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EndDate", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PlanAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CurrentAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CurrentAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendAmount", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendAmount", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_monMergeOut", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeOut", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_monMergeIn", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "monMergeIn", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SendDataType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SendDataType", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PlanType", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PlanType", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Remark", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_nvarCreateCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarCreateCode", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_dtCreateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtCreateTime", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OperatorID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperatorID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_OperateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "OperateTime", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SendCarID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "SendCarID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.baseConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT SendCarID, SendCarID1, SendCarID2, SerialNo, No1, No2, ProviderID, GoodsID,"& _ 
                " CustomerID, BeginDate, EndDate, PlanAmount, CurrentAmount, SendAmount, monMerge"& _ 
                "Out, monMergeIn, SendDataType, PlanType, Remark, nvarCreateCode, dtCreateTime, St"& _ 
                "ate, OperatorID, OperateTime FROM dbo.SendCarForm"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     SendCarID, SendCarID1, SendCarID2, SerialNo, No1, No2, ProviderID,"& _ 
                " GoodsID, CustomerID, BeginDate, EndDate, PlanAmount, CurrentAmount, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                "& _ 
                "      SendAmount, monMergeOut, monMergeIn, SendDataType, PlanType, Remark, nvarCr"& _ 
                "eateCode, dtCreateTime, State, OperatorID, OperateTime"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         S"& _ 
                "endCarForm"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (ProviderID = @ProviderID) AND (GoodsID = @GoodsID)"& _ 
                " AND (CustomerID = @CustomerID) AND (State = @State)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ProviderID", Global.System.Data.SqlDbType.NVarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "ProviderID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GoodsID", Global.System.Data.SqlDbType.NVarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "GoodsID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CustomerID", Global.System.Data.SqlDbType.NVarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "CustomerID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT     SendCarID, SendCarID1, SendCarID2, SerialNo, No1, No2, ProviderID,"& _ 
                " GoodsID, CustomerID, BeginDate, EndDate, PlanAmount, CurrentAmount, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"               "& _ 
                "       SendAmount, monMergeOut, monMergeIn, SendDataType, PlanType, Remark, nvarCr"& _ 
                "eateCode, dtCreateTime, State, OperatorID, OperateTime"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         S"& _ 
                "endCarForm"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (No1 = @No1)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@No1", Global.System.Data.SqlDbType.NVarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, "No1", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSSendPlan.SendCarFormDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DSSendPlan.SendCarFormDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSSendPlan.SendCarFormDataTable = New DSSendPlan.SendCarFormDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByAddSub(ByVal dataTable As DSSendPlan.SendCarFormDataTable, ByVal ProviderID As String, ByVal GoodsID As String, ByVal CustomerID As String, ByVal State As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProviderID")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(ProviderID,String)
            End If
            If (GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("GoodsID")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(GoodsID,String)
            End If
            If (CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CustomerID")
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(CustomerID,String)
            End If
            If (State.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(State.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function GetDataByAddSub(ByVal ProviderID As String, ByVal GoodsID As String, ByVal CustomerID As String, ByVal State As Global.System.Nullable(Of Integer)) As DSSendPlan.SendCarFormDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProviderID")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(ProviderID,String)
            End If
            If (GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("GoodsID")
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(GoodsID,String)
            End If
            If (CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CustomerID")
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(CustomerID,String)
            End If
            If (State.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(3).Value = CType(State.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As DSSendPlan.SendCarFormDataTable = New DSSendPlan.SendCarFormDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillByNo1(ByVal dataTable As DSSendPlan.SendCarFormDataTable, ByVal No1 As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No1")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(No1,String)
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
        Public Overloads Overridable Function GetDataByNo1(ByVal No1 As String) As DSSendPlan.SendCarFormDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No1")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(No1,String)
            End If
            Dim dataTable As DSSendPlan.SendCarFormDataTable = New DSSendPlan.SendCarFormDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DSSendPlan.SendCarFormDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DSSendPlan) As Integer
            Return Me.Adapter.Update(dataSet, "SendCarForm")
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
        Public Overloads Overridable Function Delete(ByVal Original_SendCarID As Integer, ByVal Original_SendCarID1 As Global.System.Nullable(Of Integer), ByVal Original_SendCarID2 As Global.System.Nullable(Of Integer), ByVal Original_SerialNo As String, ByVal Original_No1 As String, ByVal Original_No2 As String, ByVal Original_ProviderID As String, ByVal Original_GoodsID As String, ByVal Original_CustomerID As String, ByVal Original_BeginDate As Date, ByVal Original_EndDate As Date, ByVal Original_PlanAmount As Decimal, ByVal Original_CurrentAmount As Decimal, ByVal Original_SendAmount As Decimal, ByVal Original_monMergeOut As Decimal, ByVal Original_monMergeIn As Decimal, ByVal Original_SendDataType As Integer, ByVal Original_PlanType As String, ByVal Original_Remark As String, ByVal Original_nvarCreateCode As String, ByVal Original_dtCreateTime As Date, ByVal Original_State As Global.System.Nullable(Of Integer), ByVal Original_OperatorID As String, ByVal Original_OperateTime As Date) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_SendCarID,Integer)
            If (Original_SendCarID1.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_SendCarID1.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (Original_SendCarID2.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_SendCarID2.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (Original_SerialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SerialNo")
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_SerialNo,String)
            End If
            If (Original_No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_No1")
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_No1,String)
            End If
            If (Original_No2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_No2")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_No2,String)
            End If
            If (Original_ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ProviderID")
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_ProviderID,String)
            End If
            If (Original_GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_GoodsID")
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_GoodsID,String)
            End If
            If (Original_CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CustomerID")
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_CustomerID,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_BeginDate,Date)
            Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_EndDate,Date)
            Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_PlanAmount,Decimal)
            Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_CurrentAmount,Decimal)
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_SendAmount,Decimal)
            Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_monMergeOut,Decimal)
            Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_monMergeIn,Decimal)
            Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_SendDataType,Integer)
            If (Original_PlanType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PlanType")
            Else
                Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_PlanType,String)
            End If
            If (Original_Remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Remark")
            Else
                Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_Remark,String)
            End If
            If (Original_nvarCreateCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_nvarCreateCode")
            Else
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_nvarCreateCode,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(22).Value = CType(Original_dtCreateTime,Date)
            If (Original_State.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(Original_State.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            If (Original_OperatorID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OperatorID")
            Else
                Me.Adapter.DeleteCommand.Parameters(25).Value = CType(Original_OperatorID,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(26).Value = CType(Original_OperateTime,Date)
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
        Public Overloads Overridable Function Insert(ByVal SendCarID1 As Global.System.Nullable(Of Integer), ByVal SendCarID2 As Global.System.Nullable(Of Integer), ByVal SerialNo As String, ByVal No1 As String, ByVal No2 As String, ByVal ProviderID As String, ByVal GoodsID As String, ByVal CustomerID As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal PlanAmount As Decimal, ByVal CurrentAmount As Decimal, ByVal SendAmount As Decimal, ByVal monMergeOut As Decimal, ByVal monMergeIn As Decimal, ByVal SendDataType As Integer, ByVal PlanType As String, ByVal Remark As String, ByVal nvarCreateCode As String, ByVal dtCreateTime As Date, ByVal State As Global.System.Nullable(Of Integer), ByVal OperatorID As String, ByVal OperateTime As Date) As Integer
            If (SendCarID1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(SendCarID1.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (SendCarID2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(SendCarID2.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (SerialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SerialNo")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(SerialNo,String)
            End If
            If (No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No1")
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(No1,String)
            End If
            If (No2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No2")
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(No2,String)
            End If
            If (ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProviderID")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(ProviderID,String)
            End If
            If (GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("GoodsID")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(GoodsID,String)
            End If
            If (CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CustomerID")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(CustomerID,String)
            End If
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(BeginDate,Date)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(EndDate,Date)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(PlanAmount,Decimal)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(CurrentAmount,Decimal)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(SendAmount,Decimal)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(monMergeOut,Decimal)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(monMergeIn,Decimal)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(SendDataType,Integer)
            If (PlanType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PlanType")
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(PlanType,String)
            End If
            If (Remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Remark")
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(Remark,String)
            End If
            If (nvarCreateCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nvarCreateCode")
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(nvarCreateCode,String)
            End If
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(dtCreateTime,Date)
            If (State.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(State.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (OperatorID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OperatorID")
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(OperatorID,String)
            End If
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(OperateTime,Date)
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
        Public Overloads Overridable Function Update(ByVal SendCarID1 As Global.System.Nullable(Of Integer), ByVal SendCarID2 As Global.System.Nullable(Of Integer), ByVal SerialNo As String, ByVal No1 As String, ByVal No2 As String, ByVal ProviderID As String, ByVal GoodsID As String, ByVal CustomerID As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal PlanAmount As Decimal, ByVal CurrentAmount As Decimal, ByVal SendAmount As Decimal, ByVal monMergeOut As Decimal, ByVal monMergeIn As Decimal, ByVal SendDataType As Integer, ByVal PlanType As String, ByVal Remark As String, ByVal nvarCreateCode As String, ByVal dtCreateTime As Date, ByVal State As Global.System.Nullable(Of Integer), ByVal OperatorID As String, ByVal OperateTime As Date, ByVal Original_SendCarID As Integer, ByVal Original_SendCarID1 As Global.System.Nullable(Of Integer), ByVal Original_SendCarID2 As Global.System.Nullable(Of Integer), ByVal Original_SerialNo As String, ByVal Original_No1 As String, ByVal Original_No2 As String, ByVal Original_ProviderID As String, ByVal Original_GoodsID As String, ByVal Original_CustomerID As String, ByVal Original_BeginDate As Date, ByVal Original_EndDate As Date, ByVal Original_PlanAmount As Decimal, ByVal Original_CurrentAmount As Decimal, ByVal Original_SendAmount As Decimal, ByVal Original_monMergeOut As Decimal, ByVal Original_monMergeIn As Decimal, ByVal Original_SendDataType As Integer, ByVal Original_PlanType As String, ByVal Original_Remark As String, ByVal Original_nvarCreateCode As String, ByVal Original_dtCreateTime As Date, ByVal Original_State As Global.System.Nullable(Of Integer), ByVal Original_OperatorID As String, ByVal Original_OperateTime As Date, ByVal SendCarID As Integer) As Integer
            If (SendCarID1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(SendCarID1.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = Global.System.DBNull.Value
            End If
            If (SendCarID2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(SendCarID2.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (SerialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SerialNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(SerialNo,String)
            End If
            If (No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No1")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(No1,String)
            End If
            If (No2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("No2")
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(No2,String)
            End If
            If (ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ProviderID")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(ProviderID,String)
            End If
            If (GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("GoodsID")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(GoodsID,String)
            End If
            If (CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CustomerID")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(CustomerID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(BeginDate,Date)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(EndDate,Date)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(PlanAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(CurrentAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(SendAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(monMergeOut,Decimal)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(monMergeIn,Decimal)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(SendDataType,Integer)
            If (PlanType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PlanType")
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(PlanType,String)
            End If
            If (Remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Remark")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Remark,String)
            End If
            If (nvarCreateCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nvarCreateCode")
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(nvarCreateCode,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(dtCreateTime,Date)
            If (State.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(State.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (OperatorID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OperatorID")
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(OperatorID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(OperateTime,Date)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_SendCarID,Integer)
            If (Original_SendCarID1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_SendCarID1.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            End If
            If (Original_SendCarID2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_SendCarID2.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (Original_SerialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SerialNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_SerialNo,String)
            End If
            If (Original_No1 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_No1")
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_No1,String)
            End If
            If (Original_No2 Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_No2")
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(Original_No2,String)
            End If
            If (Original_ProviderID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ProviderID")
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Original_ProviderID,String)
            End If
            If (Original_GoodsID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_GoodsID")
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Original_GoodsID,String)
            End If
            If (Original_CustomerID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CustomerID")
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Original_CustomerID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Original_BeginDate,Date)
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_EndDate,Date)
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_PlanAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_CurrentAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(Original_SendAmount,Decimal)
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_monMergeOut,Decimal)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_monMergeIn,Decimal)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_SendDataType,Integer)
            If (Original_PlanType Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PlanType")
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_PlanType,String)
            End If
            If (Original_Remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Remark")
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Original_Remark,String)
            End If
            If (Original_nvarCreateCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_nvarCreateCode")
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Original_nvarCreateCode,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Original_dtCreateTime,Date)
            If (Original_State.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(Original_State.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(47).Value = Global.System.DBNull.Value
            End If
            If (Original_OperatorID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OperatorID")
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(Original_OperatorID,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(49).Value = CType(Original_OperateTime,Date)
            Me.Adapter.UpdateCommand.Parameters(50).Value = CType(SendCarID,Integer)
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
        Public Overloads Overridable Function Update(ByVal SendCarID1 As Global.System.Nullable(Of Integer), ByVal SendCarID2 As Global.System.Nullable(Of Integer), ByVal SerialNo As String, ByVal No1 As String, ByVal No2 As String, ByVal ProviderID As String, ByVal GoodsID As String, ByVal CustomerID As String, ByVal BeginDate As Date, ByVal EndDate As Date, ByVal PlanAmount As Decimal, ByVal CurrentAmount As Decimal, ByVal SendAmount As Decimal, ByVal monMergeOut As Decimal, ByVal monMergeIn As Decimal, ByVal SendDataType As Integer, ByVal PlanType As String, ByVal Remark As String, ByVal nvarCreateCode As String, ByVal dtCreateTime As Date, ByVal State As Global.System.Nullable(Of Integer), ByVal OperatorID As String, ByVal OperateTime As Date, ByVal Original_SendCarID As Integer, ByVal Original_SendCarID1 As Global.System.Nullable(Of Integer), ByVal Original_SendCarID2 As Global.System.Nullable(Of Integer), ByVal Original_SerialNo As String, ByVal Original_No1 As String, ByVal Original_No2 As String, ByVal Original_ProviderID As String, ByVal Original_GoodsID As String, ByVal Original_CustomerID As String, ByVal Original_BeginDate As Date, ByVal Original_EndDate As Date, ByVal Original_PlanAmount As Decimal, ByVal Original_CurrentAmount As Decimal, ByVal Original_SendAmount As Decimal, ByVal Original_monMergeOut As Decimal, ByVal Original_monMergeIn As Decimal, ByVal Original_SendDataType As Integer, ByVal Original_PlanType As String, ByVal Original_Remark As String, ByVal Original_nvarCreateCode As String, ByVal Original_dtCreateTime As Date, ByVal Original_State As Global.System.Nullable(Of Integer), ByVal Original_OperatorID As String, ByVal Original_OperateTime As Date) As Integer
            Return Me.Update(SendCarID1, SendCarID2, SerialNo, No1, No2, ProviderID, GoodsID, CustomerID, BeginDate, EndDate, PlanAmount, CurrentAmount, SendAmount, monMergeOut, monMergeIn, SendDataType, PlanType, Remark, nvarCreateCode, dtCreateTime, State, OperatorID, OperateTime, Original_SendCarID, Original_SendCarID1, Original_SendCarID2, Original_SerialNo, Original_No1, Original_No2, Original_ProviderID, Original_GoodsID, Original_CustomerID, Original_BeginDate, Original_EndDate, Original_PlanAmount, Original_CurrentAmount, Original_SendAmount, Original_monMergeOut, Original_monMergeIn, Original_SendDataType, Original_PlanType, Original_Remark, Original_nvarCreateCode, Original_dtCreateTime, Original_State, Original_OperatorID, Original_OperateTime, Original_SendCarID)
        End Function
    End Class
    
End Namespace
