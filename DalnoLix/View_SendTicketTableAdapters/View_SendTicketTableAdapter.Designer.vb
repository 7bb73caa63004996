Namespace View_SendTicketTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class View_SendTicketTableAdapter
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
            tableMapping.DataSetTable = "View_SendTicket"
            tableMapping.ColumnMappings.Add("serialNo", "serialNo")
            tableMapping.ColumnMappings.Add("checkCode", "checkCode")
            tableMapping.ColumnMappings.Add("equipmentAddress", "equipmentAddress")
            tableMapping.ColumnMappings.Add("transactionNumber", "transactionNumber")
            tableMapping.ColumnMappings.Add("conveyanceType", "conveyanceType")
            tableMapping.ColumnMappings.Add("conveyanceCode", "conveyanceCode")
            tableMapping.ColumnMappings.Add("conveyanceDriver", "conveyanceDriver")
            tableMapping.ColumnMappings.Add("operatorUser", "operatorUser")
            tableMapping.ColumnMappings.Add("beginValidDate", "beginValidDate")
            tableMapping.ColumnMappings.Add("unitType", "unitType")
            tableMapping.ColumnMappings.Add("endValidDate", "endValidDate")
            tableMapping.ColumnMappings.Add("blnPrinted", "blnPrinted")
            tableMapping.ColumnMappings.Add("blnStock", "blnStock")
            tableMapping.ColumnMappings.Add("mainShipped", "mainShipped")
            tableMapping.ColumnMappings.Add("mainErrIndex", "mainErrIndex")
            tableMapping.ColumnMappings.Add("mainRemark", "mainRemark")
            tableMapping.ColumnMappings.Add("State", "State")
            tableMapping.ColumnMappings.Add("nvarMaker", "nvarMaker")
            tableMapping.ColumnMappings.Add("dtMake", "dtMake")
            tableMapping.ColumnMappings.Add("updateUser", "updateUser")
            tableMapping.ColumnMappings.Add("mainUpdateStamp", "mainUpdateStamp")
            tableMapping.ColumnMappings.Add("updateTime", "updateTime")
            tableMapping.ColumnMappings.Add("mainID", "mainID")
            tableMapping.ColumnMappings.Add("planID", "planID")
            tableMapping.ColumnMappings.Add("bill_of_ladingCode", "bill_of_ladingCode")
            tableMapping.ColumnMappings.Add("goodsCode", "goodsCode")
            tableMapping.ColumnMappings.Add("shipperCode", "shipperCode")
            tableMapping.ColumnMappings.Add("customerCode", "customerCode")
            tableMapping.ColumnMappings.Add("cabinIndex", "cabinIndex")
            tableMapping.ColumnMappings.Add("cabinCode", "cabinCode")
            tableMapping.ColumnMappings.Add("tankCode", "tankCode")
            tableMapping.ColumnMappings.Add("instrumentAddress", "instrumentAddress")
            tableMapping.ColumnMappings.Add("armIndex", "armIndex")
            tableMapping.ColumnMappings.Add("slotID", "slotID")
            tableMapping.ColumnMappings.Add("cabinMaxAmount", "cabinMaxAmount")
            tableMapping.ColumnMappings.Add("surplusAmount", "surplusAmount")
            tableMapping.ColumnMappings.Add("presetAmount", "presetAmount")
            tableMapping.ColumnMappings.Add("realAmount", "realAmount")
            tableMapping.ColumnMappings.Add("entryNumber", "entryNumber")
            tableMapping.ColumnMappings.Add("grossAmount", "grossAmount")
            tableMapping.ColumnMappings.Add("netAmount", "netAmount")
            tableMapping.ColumnMappings.Add("accumGrossBeforeAmount", "accumGrossBeforeAmount")
            tableMapping.ColumnMappings.Add("accumGrossAfterAmount", "accumGrossAfterAmount")
            tableMapping.ColumnMappings.Add("accumNetBeforeAmount", "accumNetBeforeAmount")
            tableMapping.ColumnMappings.Add("accumNetAfterAmount", "accumNetAfterAmount")
            tableMapping.ColumnMappings.Add("additiveAmount1", "additiveAmount1")
            tableMapping.ColumnMappings.Add("additiveAmount2", "additiveAmount2")
            tableMapping.ColumnMappings.Add("additiveAmount3", "additiveAmount3")
            tableMapping.ColumnMappings.Add("additiveAmount4", "additiveAmount4")
            tableMapping.ColumnMappings.Add("errIndex", "errIndex")
            tableMapping.ColumnMappings.Add("errInfo", "errInfo")
            tableMapping.ColumnMappings.Add("temperature", "temperature")
            tableMapping.ColumnMappings.Add("lastTemperature", "lastTemperature")
            tableMapping.ColumnMappings.Add("density", "density")
            tableMapping.ColumnMappings.Add("remark", "remark")
            tableMapping.ColumnMappings.Add("shipped", "shipped")
            tableMapping.ColumnMappings.Add("intState", "intState")
            tableMapping.ColumnMappings.Add("beginFillTime", "beginFillTime")
            tableMapping.ColumnMappings.Add("endFillTime", "endFillTime")
            tableMapping.ColumnMappings.Add("updateStamp", "updateStamp")
            tableMapping.ColumnMappings.Add("intID", "intID")
            tableMapping.ColumnMappings.Add("bayCode", "bayCode")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.DalnoLix.My.MySettings.Default.baseConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(2) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     serialNo, checkCode, equipmentAddress, bayCode, transactionNumber, convey"& _ 
                "anceType, conveyanceCode, conveyanceDriver, operatorUser, beginValidDate, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      unitType, endValidDate,"& _ 
                " blnPrinted, blnStock, mainShipped, mainErrIndex, mainRemark, State, nvarMaker, "& _ 
                "dtMake, updateUser, mainUpdateStamp, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      updateTime, mainID, planID, bill_of_ladingCode,"& _ 
                " goodsCode, shipperCode, customerCode, cabinIndex, cabinCode, tankCode, instrume"& _ 
                "ntAddress, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      armIndex, slotID, cabinMaxAmount, surplusAmount, presetAmount, re"& _ 
                "alAmount, entryNumber, grossAmount, netAmount, accumGrossBeforeAmount, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      accumGr"& _ 
                "ossAfterAmount, accumNetBeforeAmount, accumNetAfterAmount, additiveAmount1, addi"& _ 
                "tiveAmount2, additiveAmount3, additiveAmount4, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      errIndex, errInfo, temperature, l"& _ 
                "astTemperature, density, remark, shipped, intState, beginFillTime, endFillTime, "& _ 
                "updateStamp, intID"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         View_SendTicket"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT     State, accumGrossAfterAmount, accumGrossBeforeAmount, accumNetAfterAmou"& _ 
                "nt, accumNetBeforeAmount, additiveAmount1, additiveAmount2, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      additiveAmount3, addit"& _ 
                "iveAmount4, armIndex, bayCode, beginFillTime, beginValidDate, bill_of_ladingCode"& _ 
                ", blnPrinted, blnStock, cabinCode, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      cabinIndex, cabinMaxAmount, checkCode, conveyance"& _ 
                "Code, conveyanceDriver, conveyanceType, customerCode, density, dtMake, endFillTi"& _ 
                "me, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      endValidDate, entryNumber, equipmentAddress, errIndex, errInfo, goodsC"& _ 
                "ode, grossAmount, instrumentAddress, intID, intState, lastTemperature, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      mainErrIndex, mainI"& _ 
                "D, mainRemark, mainShipped, mainUpdateStamp, netAmount, nvarMaker, operatorUser, "& _ 
                "planID, presetAmount, realAmount, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      remark, serialNo, shipped, shipperCode, slo"& _ 
                "tID, surplusAmount, tankCode, temperature, transactionNumber, unitType, updateSt"& _ 
                "amp, updateTime, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      updateUser"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         View_SendTicket"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (serialNo "& _ 
                "= @serialNo)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@serialNo", Global.System.Data.SqlDbType.NChar, 11, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT State, accumGrossAfterAmount, accumGrossBeforeAmount, accumNetAfterAmount"& _ 
                ", accumNetBeforeAmount, additiveAmount1, additiveAmount2, additiveAmount3, addit"& _ 
                "iveAmount4, armIndex, bayCode, beginFillTime, beginValidDate, bill_of_ladingCode"& _ 
                ", blnPrinted, blnStock, cabinCode, cabinIndex, cabinMaxAmount, checkCode, convey"& _ 
                "anceCode, conveyanceDriver, conveyanceType, customerCode, density, dtMake, endFi"& _ 
                "llTime, endValidDate, entryNumber, equipmentAddress, errIndex, errInfo, goodsCod"& _ 
                "e, grossAmount, instrumentAddress, intID, intState, lastTemperature, mainErrInde"& _ 
                "x, mainID, mainRemark, mainShipped, mainUpdateStamp, netAmount, nvarMaker, opera"& _ 
                "torUser, planID, presetAmount, realAmount, remark, serialNo, shipped, shipperCod"& _ 
                "e, slotID, surplusAmount, tankCode, temperature, transactionNumber, unitType, up"& _ 
                "dateStamp, updateTime, updateUser FROM View_SendTicket WHERE (serialNo = @serial"& _ 
                "No) AND (cabinIndex = @cabinIndex)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@serialNo", Global.System.Data.SqlDbType.[Char], 11, Global.System.Data.ParameterDirection.Input, 0, 0, "serialNo", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@cabinIndex", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "cabinIndex", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As View_SendTicket.View_SendTicketDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As View_SendTicket.View_SendTicketDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As View_SendTicket.View_SendTicketDataTable = New View_SendTicket.View_SendTicketDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function FillBySN(ByVal dataTable As View_SendTicket.View_SendTicketDataTable, ByVal serialNo As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(serialNo,String)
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
        Public Overloads Overridable Function GetDataBySN(ByVal serialNo As String) As View_SendTicket.View_SendTicketDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(1)
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(serialNo,String)
            End If
            Dim dataTable As View_SendTicket.View_SendTicketDataTable = New View_SendTicket.View_SendTicketDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, false)>  _
        Public Overloads Overridable Function fillBySnAndIndex(ByVal dataTable As View_SendTicket.View_SendTicketDataTable, ByVal serialNo As String, ByVal cabinIndex As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(serialNo,String)
            End If
            If (cabinIndex.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(cabinIndex.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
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
        Public Overloads Overridable Function getDataBySnAndIndex(ByVal serialNo As String, ByVal cabinIndex As Global.System.Nullable(Of Integer)) As View_SendTicket.View_SendTicketDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(2)
            If (serialNo Is Nothing) Then
                Throw New Global.System.ArgumentNullException("serialNo")
            Else
                Me.Adapter.SelectCommand.Parameters(0).Value = CType(serialNo,String)
            End If
            If (cabinIndex.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(cabinIndex.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As View_SendTicket.View_SendTicketDataTable = New View_SendTicket.View_SendTicketDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
