Namespace DSSendTicketTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True), _
     Global.System.ComponentModel.DataObjectAttribute(True), _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" & _
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
    Public Class TempSendMainTicketTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand

        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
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
                        CType(Me.CommandCollection(i), Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "TempSendMainTicket"
            tableMapping.ColumnMappings.Add("intID", "intID")
            tableMapping.ColumnMappings.Add("serialNo", "serialNo")
            tableMapping.ColumnMappings.Add("checkCode", "checkCode")
            tableMapping.ColumnMappings.Add("equipmentAddress", "equipmentAddress")
            tableMapping.ColumnMappings.Add("transactionNumber", "transactionNumber")
            tableMapping.ColumnMappings.Add("unitType", "unitType")
            tableMapping.ColumnMappings.Add("blnPrinted", "blnPrinted")
            tableMapping.ColumnMappings.Add("blnStock", "blnStock")
            tableMapping.ColumnMappings.Add("shipped", "shipped")
            tableMapping.ColumnMappings.Add("errIndex", "errIndex")
            tableMapping.ColumnMappings.Add("remark", "remark")
            tableMapping.ColumnMappings.Add("State", "State")
            tableMapping.ColumnMappings.Add("nvarMaker", "nvarMaker")
            tableMapping.ColumnMappings.Add("dtMake", "dtMake")
            tableMapping.ColumnMappings.Add("updateUser", "updateUser")
            tableMapping.ColumnMappings.Add("updateTime", "updateTime")
            tableMapping.ColumnMappings.Add("beginValidDate", "beginValidDate")
            tableMapping.ColumnMappings.Add("endValidDate", "endValidDate")
            tableMapping.ColumnMappings.Add("updateStamp", "updateStamp")
            tableMapping.ColumnMappings.Add("conveyanceType", "conveyanceType")
            tableMapping.ColumnMappings.Add("conveyanceCode", "conveyanceCode")
            tableMapping.ColumnMappings.Add("conveyanceDriver", "conveyanceDriver")
            tableMapping.ColumnMappings.Add("errInfo", "errInfo")
            tableMapping.ColumnMappings.Add("operatorUser", "operatorUser")
            tableMapping.ColumnMappings.Add("bayCode", "bayCode")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [SendMainTicket] WHERE (([intID] = @Original_intID) AND ([serialNo] " & _
                "= @Original_serialNo) AND ([updateStamp] = @Original_updateStamp))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_intID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "intID", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_serialNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_updateStamp", Global.System.Data.SqlDbType.Timestamp, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateStamp", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [SendMainTicket] ([serialNo], [checkCode], [equipmentAddress], [bayC" & _
                "ode], [transactionNumber], [unitType], [blnPrinted], [blnStock], [shipped], [err" & _
                "Index], [remark], [State], [nvarMaker], [dtMake], [updateUser], [updateTime], [b" & _
                "eginValidDate], [endValidDate], [conveyanceType], [conveyanceCode], [conveyanceD" & _
                "river], [errInfo], [operatorUser]) VALUES (@serialNo, @checkCode, @equipmentAddr" & _
                "ess, @bayCode, @transactionNumber, @unitType, @blnPrinted, @blnStock, @shipped, " & _
                "@errIndex, @remark, @State, @nvarMaker, @dtMake, @updateUser, @updateTime, @begi" & _
                "nValidDate, @endValidDate, @conveyanceType, @conveyanceCode, @conveyanceDriver, " & _
                "@errInfo, @operatorUser);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELECT intID, serialNo, checkCode, equipmentAddress," & _
                " bayCode, transactionNumber, unitType, blnPrinted, blnStock, shipped, errIndex, " & _
                "remark, State, nvarMaker, dtMake, updateUser, updateTime, beginValidDate, endVal" & _
                "idDate, updateStamp, conveyanceType, conveyanceCode, conveyanceDriver, errInfo, " & _
                "operatorUser FROM SendMainTicket WHERE (intID = SCOPE_IDENTITY()) AND (serialNo " & _
                "= @serialNo)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@serialNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@checkCode", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "checkCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@equipmentAddress", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "equipmentAddress", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@bayCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "bayCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@transactionNumber", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "transactionNumber", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@unitType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "unitType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@blnPrinted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "blnPrinted", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@blnStock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "blnStock", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@shipped", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "shipped", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@errIndex", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "errIndex", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "remark", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nvarMaker", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarMaker", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@dtMake", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtMake", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@updateUser", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateUser", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@updateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateTime", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@beginValidDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "beginValidDate", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@endValidDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "endValidDate", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceDriver", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceDriver", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@errInfo", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "errInfo", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@operatorUser", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "operatorUser", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [SendMainTicket] SET [serialNo] = @serialNo, [checkCode] = @checkCode, [e" & _
                "quipmentAddress] = @equipmentAddress, [bayCode] = @bayCode, [transactionNumber] " & _
                "= @transactionNumber, [unitType] = @unitType, [blnPrinted] = @blnPrinted, [blnSt" & _
                "ock] = @blnStock, [shipped] = @shipped, [errIndex] = @errIndex, [remark] = @rema" & _
                "rk, [State] = @State, [nvarMaker] = @nvarMaker, [dtMake] = @dtMake, [updateUser]" & _
                " = @updateUser, [updateTime] = @updateTime, [beginValidDate] = @beginValidDate, " & _
                "[endValidDate] = @endValidDate, [conveyanceType] = @conveyanceType, [conveyanceC" & _
                "ode] = @conveyanceCode, [conveyanceDriver] = @conveyanceDriver, [errInfo] = @err" & _
                "Info, [operatorUser] = @operatorUser WHERE (([intID] = @Original_intID) AND ([se" & _
                "rialNo] = @Original_serialNo) AND ([updateStamp] = @Original_updateStamp));" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SELE" & _
                "CT intID, serialNo, checkCode, equipmentAddress, bayCode, transactionNumber, uni" & _
                "tType, blnPrinted, blnStock, shipped, errIndex, remark, State, nvarMaker, dtMake" & _
                ", updateUser, updateTime, beginValidDate, endValidDate, updateStamp, conveyanceT" & _
                "ype, conveyanceCode, conveyanceDriver, errInfo, operatorUser FROM SendMainTicket" & _
                " WHERE (intID = @intID) AND (serialNo = @serialNo)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@serialNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@checkCode", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "checkCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@equipmentAddress", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "equipmentAddress", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@bayCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "bayCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@transactionNumber", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "transactionNumber", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@unitType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "unitType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@blnPrinted", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "blnPrinted", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@blnStock", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "blnStock", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@shipped", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "shipped", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@errIndex", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "errIndex", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@remark", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "remark", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@nvarMaker", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "nvarMaker", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@dtMake", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "dtMake", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@updateUser", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateUser", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@updateTime", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateTime", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@beginValidDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "beginValidDate", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@endValidDate", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "endValidDate", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceType", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceType", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceCode", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceCode", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@conveyanceDriver", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "conveyanceDriver", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@errInfo", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "errInfo", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@operatorUser", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "operatorUser", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_intID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "intID", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_serialNo", Global.System.Data.SqlDbType.NChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_updateStamp", Global.System.Data.SqlDbType.Timestamp, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "updateStamp", Global.System.Data.DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@intID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "intID", Global.System.Data.DataRowVersion.Current, False, Nothing, "", "", ""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.baseConnectionString
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT intID, serialNo, checkCode, equipmentAddress, bayCode, transactionNumber," & _
                " unitType, blnPrinted, blnStock, shipped, errIndex, remark, State, nvarMaker, dt" & _
                "Make, updateUser, updateTime, beginValidDate, endValidDate, updateStamp, convey" & _
                "anceType, conveyanceCode, conveyanceDriver, errInfo, operatorUser FROM SendMainT" & _
                "icket"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, True)> _
        Public Overloads Overridable Function Fill(ByVal dataTable As DSSendTicket.TempSendMainTicketDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], True)> _
        Public Overloads Overridable Function GetData() As DSSendTicket.TempSendMainTicketDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DSSendTicket.TempSendMainTicketDataTable = New DSSendTicket.TempSendMainTicketDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(ByVal dataTable As DSSendTicket.TempSendMainTicketDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(ByVal dataSet As DSSendTicket) As Integer
            Return Me.Adapter.Update(dataSet, "TempSendMainTicket")
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")> _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, True)> _
        Public Overloads Overridable Function Delete(ByVal Original_intID As Integer, ByVal Original_serialNo As String, ByVal Original_updateStamp() As Byte) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_intID, Integer)
            If (Original_serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_serialNo")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_serialNo, String)
            End If
            If (Original_updateStamp Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_updateStamp")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_updateStamp, Byte())
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, True)> _
        Public Overloads Overridable Function Insert(ByVal serialNo As String, ByVal checkCode As String, ByVal equipmentAddress As Global.System.Nullable(Of Integer), ByVal bayCode As String, ByVal transactionNumber As Global.System.Nullable(Of Integer), ByVal unitType As Integer, ByVal blnPrinted As Boolean, ByVal blnStock As Boolean, ByVal shipped As Boolean, ByVal errIndex As Global.System.Nullable(Of Integer), ByVal remark As String, ByVal State As Integer, ByVal nvarMaker As String, ByVal dtMake As Date, ByVal updateUser As String, ByVal updateTime As Date, ByVal beginValidDate As Date, ByVal endValidDate As Date, ByVal conveyanceType As Integer, ByVal conveyanceCode As String, ByVal conveyanceDriver As String, ByVal errInfo As String, ByVal operatorUser As String) As Integer
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(serialNo, String)
            End If
            If (checkCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("checkCode")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(checkCode, String)
            End If
            If (equipmentAddress.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(equipmentAddress.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (bayCode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(bayCode, String)
            End If
            If (transactionNumber.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(transactionNumber.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(unitType, Integer)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(blnPrinted, Boolean)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(blnStock, Boolean)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(shipped, Boolean)
            If (errIndex.HasValue = True) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(errIndex.Value, Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("remark")
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(remark, String)
            End If
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(State, Integer)
            If (nvarMaker Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nvarMaker")
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(nvarMaker, String)
            End If
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(dtMake, Date)
            If (updateUser Is Nothing) Then
                Throw New Global.System.ArgumentNullException("updateUser")
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(updateUser, String)
            End If
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(updateTime, Date)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(beginValidDate, Date)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(endValidDate, Date)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(conveyanceType, Integer)
            If (conveyanceCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("conveyanceCode")
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(conveyanceCode, String)
            End If
            If (conveyanceDriver Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(conveyanceDriver, String)
            End If
            If (errInfo Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(errInfo, String)
            End If
            If (operatorUser Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(operatorUser, String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overloads Overridable Function Update(ByVal serialNo As String, ByVal checkCode As String, ByVal equipmentAddress As Global.System.Nullable(Of Integer), ByVal bayCode As String, ByVal transactionNumber As Global.System.Nullable(Of Integer), ByVal unitType As Integer, ByVal blnPrinted As Boolean, ByVal blnStock As Boolean, ByVal shipped As Boolean, ByVal errIndex As Global.System.Nullable(Of Integer), ByVal remark As String, ByVal State As Integer, ByVal nvarMaker As String, ByVal dtMake As Date, ByVal updateUser As String, ByVal updateTime As Date, ByVal beginValidDate As Date, ByVal endValidDate As Date, ByVal conveyanceType As Integer, ByVal conveyanceCode As String, ByVal conveyanceDriver As String, ByVal errInfo As String, ByVal operatorUser As String, ByVal Original_intID As Integer, ByVal Original_serialNo As String, ByVal Original_updateStamp() As Byte, ByVal intID As Integer) As Integer
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(serialNo, String)
            End If
            If (checkCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("checkCode")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(checkCode, String)
            End If
            If (equipmentAddress.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(equipmentAddress.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (bayCode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(bayCode, String)
            End If
            If (transactionNumber.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(transactionNumber.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(unitType, Integer)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(blnPrinted, Boolean)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(blnStock, Boolean)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(shipped, Boolean)
            If (errIndex.HasValue = True) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(errIndex.Value, Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (remark Is Nothing) Then
                Throw New Global.System.ArgumentNullException("remark")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(remark, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(State, Integer)
            If (nvarMaker Is Nothing) Then
                Throw New Global.System.ArgumentNullException("nvarMaker")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(nvarMaker, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(dtMake, Date)
            If (updateUser Is Nothing) Then
                Throw New Global.System.ArgumentNullException("updateUser")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(updateUser, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(updateTime, Date)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(beginValidDate, Date)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(endValidDate, Date)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(conveyanceType, Integer)
            If (conveyanceCode Is Nothing) Then
                Throw New Global.System.ArgumentNullException("conveyanceCode")
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(conveyanceCode, String)
            End If
            If (conveyanceDriver Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(conveyanceDriver, String)
            End If
            If (errInfo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(errInfo, String)
            End If
            If (operatorUser Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(operatorUser, String)
            End If
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_intID, Integer)
            If (Original_serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_serialNo")
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_serialNo, String)
            End If
            If (Original_updateStamp Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_updateStamp")
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_updateStamp, Byte())
            End If
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(intID, Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open) _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open()
            End If
            Try
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close()
                End If
            End Try
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"), _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, True)> _
        Public Overloads Overridable Function Update(ByVal checkCode As String, ByVal equipmentAddress As Global.System.Nullable(Of Integer), ByVal bayCode As String, ByVal transactionNumber As Global.System.Nullable(Of Integer), ByVal unitType As Integer, ByVal blnPrinted As Boolean, ByVal blnStock As Boolean, ByVal shipped As Boolean, ByVal errIndex As Global.System.Nullable(Of Integer), ByVal remark As String, ByVal State As Integer, ByVal nvarMaker As String, ByVal dtMake As Date, ByVal updateUser As String, ByVal updateTime As Date, ByVal beginValidDate As Date, ByVal endValidDate As Date, ByVal conveyanceType As Integer, ByVal conveyanceCode As String, ByVal conveyanceDriver As String, ByVal errInfo As String, ByVal operatorUser As String, ByVal Original_intID As Integer, ByVal Original_serialNo As String, ByVal Original_updateStamp() As Byte, ByVal intID As Integer) As Integer
            Return Me.Update(Original_serialNo, checkCode, equipmentAddress, bayCode, transactionNumber, unitType, blnPrinted, blnStock, shipped, errIndex, remark, State, nvarMaker, dtMake, updateUser, updateTime, beginValidDate, endValidDate, conveyanceType, conveyanceCode, conveyanceDriver, errInfo, operatorUser, Original_intID, Original_serialNo, Original_updateStamp, intID)
        End Function
    End Class

End Namespace
