Option Strict Off
Option Explicit On

Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_SendTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_SendTicketRow)
        
        Private columnserialNo As Global.System.Data.DataColumn
        
        Private columncheckCode As Global.System.Data.DataColumn
        
        Private columnequipmentAddress As Global.System.Data.DataColumn
        
        Private columntransactionNumber As Global.System.Data.DataColumn
        
        Private columnconveyanceType As Global.System.Data.DataColumn
        
        Private columnconveyanceCode As Global.System.Data.DataColumn
        
        Private columnconveyanceDriver As Global.System.Data.DataColumn
        
        Private columnoperatorUser As Global.System.Data.DataColumn
        
        Private columnbeginValidDate As Global.System.Data.DataColumn
        
        Private columnunitType As Global.System.Data.DataColumn
        
        Private columnendValidDate As Global.System.Data.DataColumn
        
        Private columnblnPrinted As Global.System.Data.DataColumn
        
        Private columnblnStock As Global.System.Data.DataColumn
        
        Private columnmainShipped As Global.System.Data.DataColumn
        
        Private columnmainErrIndex As Global.System.Data.DataColumn
        
        Private columnmainRemark As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnnvarMaker As Global.System.Data.DataColumn
        
        Private columndtMake As Global.System.Data.DataColumn
        
        Private columnupdateUser As Global.System.Data.DataColumn
        
        Private columnmainUpdateStamp As Global.System.Data.DataColumn
        
        Private columnupdateTime As Global.System.Data.DataColumn
        
        Private columnmainID As Global.System.Data.DataColumn
        
        Private columnplanID As Global.System.Data.DataColumn
        
        Private columnbill_of_ladingCode As Global.System.Data.DataColumn
        
        Private columngoodsCode As Global.System.Data.DataColumn
        
        Private columnshipperCode As Global.System.Data.DataColumn
        
        Private columncustomerCode As Global.System.Data.DataColumn
        
        Private columncabinIndex As Global.System.Data.DataColumn
        
        Private columncabinCode As Global.System.Data.DataColumn
        
        Private columntankCode As Global.System.Data.DataColumn
        
        Private columninstrumentAddress As Global.System.Data.DataColumn
        
        Private columnarmIndex As Global.System.Data.DataColumn
        
        Private columnslotID As Global.System.Data.DataColumn
        
        Private columncabinMaxAmount As Global.System.Data.DataColumn
        
        Private columnsurplusAmount As Global.System.Data.DataColumn
        
        Private columnpresetAmount As Global.System.Data.DataColumn
        
        Private columnrealAmount As Global.System.Data.DataColumn
        
        Private columnentryNumber As Global.System.Data.DataColumn
        
        Private columngrossAmount As Global.System.Data.DataColumn
        
        Private columnnetAmount As Global.System.Data.DataColumn
        
        Private columnaccumGrossBeforeAmount As Global.System.Data.DataColumn
        
        Private columnaccumGrossAfterAmount As Global.System.Data.DataColumn
        
        Private columnaccumNetBeforeAmount As Global.System.Data.DataColumn
        
        Private columnaccumNetAfterAmount As Global.System.Data.DataColumn
        
        Private columnadditiveAmount1 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount2 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount3 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount4 As Global.System.Data.DataColumn
        
        Private columnerrIndex As Global.System.Data.DataColumn
        
        Private columnerrInfo As Global.System.Data.DataColumn
        
        Private columntemperature As Global.System.Data.DataColumn
        
        Private columnlastTemperature As Global.System.Data.DataColumn
        
        Private columndensity As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnshipped As Global.System.Data.DataColumn
        
        Private columnintState As Global.System.Data.DataColumn
        
        Private columnbeginFillTime As Global.System.Data.DataColumn
        
        Private columnendFillTime As Global.System.Data.DataColumn
        
        Private columnupdateStamp As Global.System.Data.DataColumn
        
        Private columnintID As Global.System.Data.DataColumn
        
        Private columnbayCode As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumGrossBeforeAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumGrossBeforeAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumGrossAfterAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumGrossAfterAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumNetBeforeAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumNetBeforeAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumNetAfterAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumNetAfterAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property additiveAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadditiveAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property additiveAmount2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadditiveAmount2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property additiveAmount3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadditiveAmount3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property additiveAmount4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadditiveAmount4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property errIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnerrIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property errInfoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnerrInfo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property temperatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntemperature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lastTemperatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlastTemperature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property densityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndensity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property shippedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipped
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property intStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property beginFillTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbeginFillTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property endFillTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnendFillTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateStamp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property intIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bayCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbayCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As View_SendTicketRow
            Get
                Return CType(Me.Rows(index),View_SendTicketRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_SendTicketRowChanging As View_SendTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_SendTicketRowChanged As View_SendTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_SendTicketRowDeleting As View_SendTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_SendTicketRowDeleted As View_SendTicketRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddView_SendTicketRow(ByVal row As View_SendTicketRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddView_SendTicketRow( _
                    ByVal serialNo As String,  _
                    ByVal checkCode As String,  _
                    ByVal equipmentAddress As Integer,  _
                    ByVal transactionNumber As Integer,  _
                    ByVal conveyanceType As Integer,  _
                    ByVal conveyanceCode As String,  _
                    ByVal conveyanceDriver As String,  _
                    ByVal operatorUser As String,  _
                    ByVal beginValidDate As Date,  _
                    ByVal unitType As Integer,  _
                    ByVal endValidDate As Date,  _
                    ByVal blnPrinted As Boolean,  _
                    ByVal blnStock As Boolean,  _
                    ByVal mainShipped As Boolean,  _
                    ByVal mainErrIndex As Integer,  _
                    ByVal mainRemark As String,  _
                    ByVal State As Integer,  _
                    ByVal nvarMaker As String,  _
                    ByVal dtMake As Date,  _
                    ByVal updateUser As String,  _
                    ByVal mainUpdateStamp() As Byte,  _
                    ByVal updateTime As Date,  _
                    ByVal mainID As Integer,  _
                    ByVal planID As Integer,  _
                    ByVal bill_of_ladingCode As String,  _
                    ByVal goodsCode As String,  _
                    ByVal shipperCode As String,  _
                    ByVal customerCode As String,  _
                    ByVal cabinIndex As Integer,  _
                    ByVal cabinCode As String,  _
                    ByVal tankCode As String,  _
                    ByVal instrumentAddress As Integer,  _
                    ByVal armIndex As Integer,  _
                    ByVal slotID As String,  _
                    ByVal cabinMaxAmount As Decimal,  _
                    ByVal surplusAmount As Decimal,  _
                    ByVal presetAmount As Decimal,  _
                    ByVal realAmount As Decimal,  _
                    ByVal entryNumber As Integer,  _
                    ByVal grossAmount As Decimal,  _
                    ByVal netAmount As Decimal,  _
                    ByVal accumGrossBeforeAmount As Decimal,  _
                    ByVal accumGrossAfterAmount As Decimal,  _
                    ByVal accumNetBeforeAmount As Decimal,  _
                    ByVal accumNetAfterAmount As Decimal,  _
                    ByVal additiveAmount1 As Decimal,  _
                    ByVal additiveAmount2 As Decimal,  _
                    ByVal additiveAmount3 As Decimal,  _
                    ByVal additiveAmount4 As Decimal,  _
                    ByVal errIndex As Integer,  _
                    ByVal errInfo As String,  _
                    ByVal temperature As Single,  _
                    ByVal lastTemperature As Single,  _
                    ByVal density As Single,  _
                    ByVal remark As String,  _
                    ByVal shipped As Boolean,  _
                    ByVal intState As Integer,  _
                    ByVal beginFillTime As Date,  _
                    ByVal endFillTime As Date,  _
                    ByVal updateStamp() As Byte,  _
                    ByVal bayCode As String) As View_SendTicketRow
            Dim rowView_SendTicketRow As View_SendTicketRow = CType(Me.NewRow,View_SendTicketRow)
            Dim columnValuesArray() As Object = New Object() {serialNo, checkCode, equipmentAddress, transactionNumber, conveyanceType, conveyanceCode, conveyanceDriver, operatorUser, beginValidDate, unitType, endValidDate, blnPrinted, blnStock, mainShipped, mainErrIndex, mainRemark, State, nvarMaker, dtMake, updateUser, mainUpdateStamp, updateTime, mainID, planID, bill_of_ladingCode, goodsCode, shipperCode, customerCode, cabinIndex, cabinCode, tankCode, instrumentAddress, armIndex, slotID, cabinMaxAmount, surplusAmount, presetAmount, realAmount, entryNumber, grossAmount, netAmount, accumGrossBeforeAmount, accumGrossAfterAmount, accumNetBeforeAmount, accumNetAfterAmount, additiveAmount1, additiveAmount2, additiveAmount3, additiveAmount4, errIndex, errInfo, temperature, lastTemperature, density, remark, shipped, intState, beginFillTime, endFillTime, updateStamp, Nothing, bayCode}
            rowView_SendTicketRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowView_SendTicketRow)
            Return rowView_SendTicketRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As View_SendTicketDataTable = CType(MyBase.Clone,View_SendTicketDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New View_SendTicketDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnserialNo = MyBase.Columns("serialNo")
            Me.columncheckCode = MyBase.Columns("checkCode")
            Me.columnequipmentAddress = MyBase.Columns("equipmentAddress")
            Me.columntransactionNumber = MyBase.Columns("transactionNumber")
            Me.columnconveyanceType = MyBase.Columns("conveyanceType")
            Me.columnconveyanceCode = MyBase.Columns("conveyanceCode")
            Me.columnconveyanceDriver = MyBase.Columns("conveyanceDriver")
            Me.columnoperatorUser = MyBase.Columns("operatorUser")
            Me.columnbeginValidDate = MyBase.Columns("beginValidDate")
            Me.columnunitType = MyBase.Columns("unitType")
            Me.columnendValidDate = MyBase.Columns("endValidDate")
            Me.columnblnPrinted = MyBase.Columns("blnPrinted")
            Me.columnblnStock = MyBase.Columns("blnStock")
            Me.columnmainShipped = MyBase.Columns("mainShipped")
            Me.columnmainErrIndex = MyBase.Columns("mainErrIndex")
            Me.columnmainRemark = MyBase.Columns("mainRemark")
            Me.columnState = MyBase.Columns("State")
            Me.columnnvarMaker = MyBase.Columns("nvarMaker")
            Me.columndtMake = MyBase.Columns("dtMake")
            Me.columnupdateUser = MyBase.Columns("updateUser")
            Me.columnmainUpdateStamp = MyBase.Columns("mainUpdateStamp")
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnmainID = MyBase.Columns("mainID")
            Me.columnplanID = MyBase.Columns("planID")
            Me.columnbill_of_ladingCode = MyBase.Columns("bill_of_ladingCode")
            Me.columngoodsCode = MyBase.Columns("goodsCode")
            Me.columnshipperCode = MyBase.Columns("shipperCode")
            Me.columncustomerCode = MyBase.Columns("customerCode")
            Me.columncabinIndex = MyBase.Columns("cabinIndex")
            Me.columncabinCode = MyBase.Columns("cabinCode")
            Me.columntankCode = MyBase.Columns("tankCode")
            Me.columninstrumentAddress = MyBase.Columns("instrumentAddress")
            Me.columnarmIndex = MyBase.Columns("armIndex")
            Me.columnslotID = MyBase.Columns("slotID")
            Me.columncabinMaxAmount = MyBase.Columns("cabinMaxAmount")
            Me.columnsurplusAmount = MyBase.Columns("surplusAmount")
            Me.columnpresetAmount = MyBase.Columns("presetAmount")
            Me.columnrealAmount = MyBase.Columns("realAmount")
            Me.columnentryNumber = MyBase.Columns("entryNumber")
            Me.columngrossAmount = MyBase.Columns("grossAmount")
            Me.columnnetAmount = MyBase.Columns("netAmount")
            Me.columnaccumGrossBeforeAmount = MyBase.Columns("accumGrossBeforeAmount")
            Me.columnaccumGrossAfterAmount = MyBase.Columns("accumGrossAfterAmount")
            Me.columnaccumNetBeforeAmount = MyBase.Columns("accumNetBeforeAmount")
            Me.columnaccumNetAfterAmount = MyBase.Columns("accumNetAfterAmount")
            Me.columnadditiveAmount1 = MyBase.Columns("additiveAmount1")
            Me.columnadditiveAmount2 = MyBase.Columns("additiveAmount2")
            Me.columnadditiveAmount3 = MyBase.Columns("additiveAmount3")
            Me.columnadditiveAmount4 = MyBase.Columns("additiveAmount4")
            Me.columnerrIndex = MyBase.Columns("errIndex")
            Me.columnerrInfo = MyBase.Columns("errInfo")
            Me.columntemperature = MyBase.Columns("temperature")
            Me.columnlastTemperature = MyBase.Columns("lastTemperature")
            Me.columndensity = MyBase.Columns("density")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnshipped = MyBase.Columns("shipped")
            Me.columnintState = MyBase.Columns("intState")
            Me.columnbeginFillTime = MyBase.Columns("beginFillTime")
            Me.columnendFillTime = MyBase.Columns("endFillTime")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnintID = MyBase.Columns("intID")
            Me.columnbayCode = MyBase.Columns("bayCode")
        End Sub
        
    End Class
    
End Class
