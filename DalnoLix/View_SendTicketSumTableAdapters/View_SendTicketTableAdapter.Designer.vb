Namespace View_SendTicketSumTableAdapters
    
    '''<summary>
    '''表示 View_SendTicket 的 TableAdapter
    '''</summary>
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
            tableMapping.ColumnMappings.Add("updateTime", "updateTime")
            tableMapping.ColumnMappings.Add("mainID", "mainID")
            tableMapping.ColumnMappings.Add("additiveAmount1", "additiveAmount1")
            tableMapping.ColumnMappings.Add("additiveAmount2", "additiveAmount2")
            tableMapping.ColumnMappings.Add("additiveAmount3", "additiveAmount3")
            tableMapping.ColumnMappings.Add("additiveAmount4", "additiveAmount4")
            tableMapping.ColumnMappings.Add("mainIDCount", "mainIDCount")
            tableMapping.ColumnMappings.Add("planID1", "planID1")
            tableMapping.ColumnMappings.Add("bill_of_ladingCode1", "bill_of_ladingCode1")
            tableMapping.ColumnMappings.Add("goodsCode1", "goodsCode1")
            tableMapping.ColumnMappings.Add("shipperCode1", "shipperCode1")
            tableMapping.ColumnMappings.Add("customerCode1", "customerCode1")
            tableMapping.ColumnMappings.Add("cabinIndex1", "cabinIndex1")
            tableMapping.ColumnMappings.Add("tankCode1", "tankCode1")
            tableMapping.ColumnMappings.Add("slotID1", "slotID1")
            tableMapping.ColumnMappings.Add("instrumentAddress1", "instrumentAddress1")
            tableMapping.ColumnMappings.Add("armIndex1", "armIndex1")
            tableMapping.ColumnMappings.Add("cabinMaxAmount1", "cabinMaxAmount1")
            tableMapping.ColumnMappings.Add("surplusAmount1", "surplusAmount1")
            tableMapping.ColumnMappings.Add("presetAmount1", "presetAmount1")
            tableMapping.ColumnMappings.Add("realAmount1", "realAmount1")
            tableMapping.ColumnMappings.Add("entryNumber1", "entryNumber1")
            tableMapping.ColumnMappings.Add("grossAmount1", "grossAmount1")
            tableMapping.ColumnMappings.Add("netAmount1", "netAmount1")
            tableMapping.ColumnMappings.Add("accumGrossBeforeAmount1", "accumGrossBeforeAmount1")
            tableMapping.ColumnMappings.Add("accumGrossAfterAmount1", "accumGrossAfterAmount1")
            tableMapping.ColumnMappings.Add("accumNetBeforeAmount1", "accumNetBeforeAmount1")
            tableMapping.ColumnMappings.Add("accumNetAfterAmount1", "accumNetAfterAmount1")
            tableMapping.ColumnMappings.Add("errIndex1", "errIndex1")
            tableMapping.ColumnMappings.Add("temperature1", "temperature1")
            tableMapping.ColumnMappings.Add("lastTemperature1", "lastTemperature1")
            tableMapping.ColumnMappings.Add("density1", "density1")
            tableMapping.ColumnMappings.Add("intState1", "intState1")
            tableMapping.ColumnMappings.Add("beginFillTime1", "beginFillTime1")
            tableMapping.ColumnMappings.Add("endFillTime1", "endFillTime1")
            tableMapping.ColumnMappings.Add("bayCode", "bayCode")
            Me._adapter.TableMappings.Add(tableMapping)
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
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT     COUNT(mainID) AS mainIDCount, serialNo, checkCode, equipmentAddress, trans"& _ 
                "actionNumber, conveyanceType, conveyanceCode, conveyanceDriver, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      operat"& _ 
                "orUser, beginValidDate, unitType, endValidDate, mainShipped, mainErrIndex, main"& _ 
                "Remark, State, nvarMaker, dtMake, updateUser, updateTime, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      M"& _ 
                "IN(planID) AS planID1, MIN(bill_of_ladingCode) AS bill_of_ladingCode1, MIN(good"& _ 
                "sCode) AS goodsCode1, MIN(shipperCode) AS shipperCode1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      MIN("& _ 
                "customerCode) AS customerCode1, MIN(cabinIndex) AS cabinIndex1, MIN(tankCode) AS"& _ 
                " tankCode1, MIN(slotID) AS slotID1, MIN(instrumentAddress) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      AS inst"& _ 
                "rumentAddress1, MIN(armIndex) AS armIndex1, SUM(cabinMaxAmount) AS cabinMaxAmoun"& _ 
                "t1, SUM(surplusAmount) AS surplusAmount1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      SUM(preset"& _ 
                "Amount) AS presetAmount1, SUM(realAmount) AS realAmount1, MIN(entryNumber) AS ent"& _ 
                "ryNumber1, SUM(grossAmount) AS grossAmount1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      SUM(netAmount)"& _ 
                " AS netAmount1, MIN(accumGrossBeforeAmount) AS accumGrossBeforeAmount1, MAX(accu"& _ 
                "mGrossAfterAmount) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      AS accumGrossAfterAmount1, MIN(accumNetBeforeAmou"& _ 
                "nt) AS accumNetBeforeAmount1, MAX(accumNetAfterAmount) AS accumNetAfterAmount1,"& _ 
                " "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      SUM(additiveAmount1) AS additiveAmount1, SUM(additiveAmount2) AS "& _ 
                "additiveAmount2, SUM(additiveAmount3) AS additiveAmount3, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      SUM"& _ 
                "(additiveAmount4) AS additiveAmount4, MIN(errIndex) AS errIndex1, AVG(temperatur"& _ 
                "e) AS temperature1, AVG(lastTemperature) "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      AS lastTemperature1, AVG("& _ 
                "density) AS density1, MIN(intState) AS intState1, MIN(beginFillTime) AS beginFill"& _ 
                "Time1, MIN(endFillTime) AS endFillTime1, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      mainID, blnPrinted, blnSt"& _ 
                "ock, bayCode"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM         View_SendTicket"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE     (1 = 1)"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"GROUP BY mainID"& _ 
                ", blnPrinted, blnStock, serialNo, checkCode, equipmentAddress, transactionNumber"& _ 
                ", conveyanceType, conveyanceCode, conveyanceDriver, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      operatorUser, begi"& _ 
                "nValidDate, unitType, endValidDate, mainShipped, mainErrIndex, mainRemark, Stat"& _ 
                "e, nvarMaker, dtMake, updateUser, updateTime, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                      bayCode"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As View_SendTicketSum.View_SendTicketDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As View_SendTicketSum.View_SendTicketDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As View_SendTicketSum.View_SendTicketDataTable = New View_SendTicketSum.View_SendTicketDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
    End Class
    
End Namespace
