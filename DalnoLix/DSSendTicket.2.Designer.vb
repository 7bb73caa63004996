Partial Public Class DSSendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SendSubTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of SendSubTicketRow)
        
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
        Public ReadOnly Property shippedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipped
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
        Public ReadOnly Property intStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintState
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
        Public ReadOnly Property shipperCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipperCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property customerCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncustomerCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cabinCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncabinCode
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SendSubTicketRow
            Get
                Return CType(Me.Rows(index),SendSubTicketRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendSubTicketRowChanging As SendSubTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendSubTicketRowChanged As SendSubTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendSubTicketRowDeleting As SendSubTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendSubTicketRowDeleted As SendSubTicketRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSendSubTicketRow(ByVal row As SendSubTicketRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSendSubTicketRow(ByVal parentSendMainTicketRowBySendSubTicket_SendMainTicket As SendMainTicketRow, ByVal planID As Integer, ByVal bill_of_ladingCode As String, ByVal goodsCode As String, ByVal cabinIndex As Integer, ByVal tankCode As String, ByVal slotID As String, ByVal instrumentAddress As Integer, ByVal armIndex As Integer, ByVal cabinMaxAmount As Decimal, ByVal surplusAmount As Decimal, ByVal presetAmount As Decimal, ByVal realAmount As Decimal, ByVal entryNumber As Integer, ByVal grossAmount As Decimal, ByVal netAmount As Decimal, ByVal accumGrossBeforeAmount As Decimal, ByVal accumGrossAfterAmount As Decimal, ByVal accumNetBeforeAmount As Decimal, ByVal accumNetAfterAmount As Decimal, ByVal additiveAmount1 As Decimal, ByVal additiveAmount2 As Decimal, ByVal additiveAmount3 As Decimal, ByVal additiveAmount4 As Decimal, ByVal shipped As Boolean, ByVal errIndex As Integer, ByVal temperature As Single, ByVal lastTemperature As Single, ByVal density As Single, ByVal remark As String, ByVal intState As Integer, ByVal updateStamp() As Byte, ByVal shipperCode As String, ByVal customerCode As String, ByVal cabinCode As String, ByVal beginFillTime As Date, ByVal endFillTime As Date) As SendSubTicketRow
            Dim rowSendSubTicketRow As SendSubTicketRow = CType(Me.NewRow,SendSubTicketRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, planID, bill_of_ladingCode, goodsCode, cabinIndex, tankCode, slotID, instrumentAddress, armIndex, cabinMaxAmount, surplusAmount, presetAmount, realAmount, entryNumber, grossAmount, netAmount, accumGrossBeforeAmount, accumGrossAfterAmount, accumNetBeforeAmount, accumNetAfterAmount, additiveAmount1, additiveAmount2, additiveAmount3, additiveAmount4, shipped, errIndex, temperature, lastTemperature, density, remark, intState, updateStamp, shipperCode, customerCode, cabinCode, beginFillTime, endFillTime}
            If (Not (parentSendMainTicketRowBySendSubTicket_SendMainTicket) Is Nothing) Then
                columnValuesArray(1) = parentSendMainTicketRowBySendSubTicket_SendMainTicket(0)
            End If
            rowSendSubTicketRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSendSubTicketRow)
            Return rowSendSubTicketRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByintID(ByVal intID As Integer) As SendSubTicketRow
            Return CType(Me.Rows.Find(New Object() {intID}),SendSubTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SendSubTicketDataTable = CType(MyBase.Clone,SendSubTicketDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SendSubTicketDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnintID = MyBase.Columns("intID")
            Me.columnmainID = MyBase.Columns("mainID")
            Me.columnplanID = MyBase.Columns("planID")
            Me.columnbill_of_ladingCode = MyBase.Columns("bill_of_ladingCode")
            Me.columngoodsCode = MyBase.Columns("goodsCode")
            Me.columncabinIndex = MyBase.Columns("cabinIndex")
            Me.columntankCode = MyBase.Columns("tankCode")
            Me.columnslotID = MyBase.Columns("slotID")
            Me.columninstrumentAddress = MyBase.Columns("instrumentAddress")
            Me.columnarmIndex = MyBase.Columns("armIndex")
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
            Me.columnshipped = MyBase.Columns("shipped")
            Me.columnerrIndex = MyBase.Columns("errIndex")
            Me.columntemperature = MyBase.Columns("temperature")
            Me.columnlastTemperature = MyBase.Columns("lastTemperature")
            Me.columndensity = MyBase.Columns("density")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnintState = MyBase.Columns("intState")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnshipperCode = MyBase.Columns("shipperCode")
            Me.columncustomerCode = MyBase.Columns("customerCode")
            Me.columncabinCode = MyBase.Columns("cabinCode")
            Me.columnbeginFillTime = MyBase.Columns("beginFillTime")
            Me.columnendFillTime = MyBase.Columns("endFillTime")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnmainID = New Global.System.Data.DataColumn("mainID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainID)
            Me.columnplanID = New Global.System.Data.DataColumn("planID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplanID)
            Me.columnbill_of_ladingCode = New Global.System.Data.DataColumn("bill_of_ladingCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_of_ladingCode)
            Me.columngoodsCode = New Global.System.Data.DataColumn("goodsCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoodsCode)
            Me.columncabinIndex = New Global.System.Data.DataColumn("cabinIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinIndex)
            Me.columntankCode = New Global.System.Data.DataColumn("tankCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntankCode)
            Me.columnslotID = New Global.System.Data.DataColumn("slotID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslotID)
            Me.columninstrumentAddress = New Global.System.Data.DataColumn("instrumentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress)
            Me.columnarmIndex = New Global.System.Data.DataColumn("armIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex)
            Me.columncabinMaxAmount = New Global.System.Data.DataColumn("cabinMaxAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinMaxAmount)
            Me.columnsurplusAmount = New Global.System.Data.DataColumn("surplusAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsurplusAmount)
            Me.columnpresetAmount = New Global.System.Data.DataColumn("presetAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpresetAmount)
            Me.columnrealAmount = New Global.System.Data.DataColumn("realAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrealAmount)
            Me.columnentryNumber = New Global.System.Data.DataColumn("entryNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentryNumber)
            Me.columngrossAmount = New Global.System.Data.DataColumn("grossAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrossAmount)
            Me.columnnetAmount = New Global.System.Data.DataColumn("netAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnetAmount)
            Me.columnaccumGrossBeforeAmount = New Global.System.Data.DataColumn("accumGrossBeforeAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossBeforeAmount)
            Me.columnaccumGrossAfterAmount = New Global.System.Data.DataColumn("accumGrossAfterAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossAfterAmount)
            Me.columnaccumNetBeforeAmount = New Global.System.Data.DataColumn("accumNetBeforeAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetBeforeAmount)
            Me.columnaccumNetAfterAmount = New Global.System.Data.DataColumn("accumNetAfterAmount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetAfterAmount)
            Me.columnadditiveAmount1 = New Global.System.Data.DataColumn("additiveAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount1)
            Me.columnadditiveAmount2 = New Global.System.Data.DataColumn("additiveAmount2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount2)
            Me.columnadditiveAmount3 = New Global.System.Data.DataColumn("additiveAmount3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount3)
            Me.columnadditiveAmount4 = New Global.System.Data.DataColumn("additiveAmount4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount4)
            Me.columnshipped = New Global.System.Data.DataColumn("shipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipped)
            Me.columnerrIndex = New Global.System.Data.DataColumn("errIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex)
            Me.columntemperature = New Global.System.Data.DataColumn("temperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntemperature)
            Me.columnlastTemperature = New Global.System.Data.DataColumn("lastTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastTemperature)
            Me.columndensity = New Global.System.Data.DataColumn("density", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndensity)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnintState = New Global.System.Data.DataColumn("intState", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintState)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnshipperCode = New Global.System.Data.DataColumn("shipperCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipperCode)
            Me.columncustomerCode = New Global.System.Data.DataColumn("customerCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomerCode)
            Me.columncabinCode = New Global.System.Data.DataColumn("cabinCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinCode)
            Me.columnbeginFillTime = New Global.System.Data.DataColumn("beginFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginFillTime)
            Me.columnendFillTime = New Global.System.Data.DataColumn("endFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendFillTime)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnintID}, true))
            Me.columnintID.AutoIncrement = true
            Me.columnintID.AllowDBNull = false
            Me.columnintID.ReadOnly = true
            Me.columnintID.Unique = true
            Me.columnmainID.AllowDBNull = false
            Me.columnbill_of_ladingCode.AllowDBNull = false
            Me.columnbill_of_ladingCode.MaxLength = 50
            Me.columngoodsCode.AllowDBNull = false
            Me.columngoodsCode.MaxLength = 20
            Me.columncabinIndex.AllowDBNull = false
            Me.columntankCode.MaxLength = 20
            Me.columnslotID.MaxLength = 20
            Me.columncabinMaxAmount.AllowDBNull = false
            Me.columncabinMaxAmount.DefaultValue = CType(0,Decimal)
            Me.columnsurplusAmount.AllowDBNull = false
            Me.columnpresetAmount.AllowDBNull = false
            Me.columnshipped.AllowDBNull = false
            Me.columnremark.MaxLength = 250
            Me.columnintState.AllowDBNull = false
            Me.columnupdateStamp.ReadOnly = true
            Me.columnshipperCode.AllowDBNull = false
            Me.columnshipperCode.MaxLength = 20
            Me.columncustomerCode.AllowDBNull = false
            Me.columncustomerCode.MaxLength = 20
            Me.columncabinCode.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSendSubTicketRow() As SendSubTicketRow
            Return CType(Me.NewRow,SendSubTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SendSubTicketRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SendSubTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SendSubTicketRowChangedEvent) Is Nothing) Then
                RaiseEvent SendSubTicketRowChanged(Me, New SendSubTicketRowChangeEvent(CType(e.Row,SendSubTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SendSubTicketRowChangingEvent) Is Nothing) Then
                RaiseEvent SendSubTicketRowChanging(Me, New SendSubTicketRowChangeEvent(CType(e.Row,SendSubTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SendSubTicketRowDeletedEvent) Is Nothing) Then
                RaiseEvent SendSubTicketRowDeleted(Me, New SendSubTicketRowChangeEvent(CType(e.Row,SendSubTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SendSubTicketRowDeletingEvent) Is Nothing) Then
                RaiseEvent SendSubTicketRowDeleting(Me, New SendSubTicketRowChangeEvent(CType(e.Row,SendSubTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSendSubTicketRow(ByVal row As SendSubTicketRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSSendTicket = New DSSendTicket()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SendSubTicketDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
