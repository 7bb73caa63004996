Option Strict Off
Option Explicit On

Partial Public Class DSSendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SendMainTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of SendMainTicketRow)
        
        Private columnintID As Global.System.Data.DataColumn
        
        Private columnserialNo As Global.System.Data.DataColumn
        
        Private columncheckCode As Global.System.Data.DataColumn
        
        Private columnequipmentAddress As Global.System.Data.DataColumn
        
        Private columntransactionNumber As Global.System.Data.DataColumn
        
        Private columnunitType As Global.System.Data.DataColumn
        
        Private columnblnPrinted As Global.System.Data.DataColumn
        
        Private columnblnStock As Global.System.Data.DataColumn
        
        Private columnshipped As Global.System.Data.DataColumn
        
        Private columnerrIndex As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnnvarMaker As Global.System.Data.DataColumn
        
        Private columndtMake As Global.System.Data.DataColumn
        
        Private columnupdateUser As Global.System.Data.DataColumn
        
        Private columnupdateTime As Global.System.Data.DataColumn
        
        Private columnbeginValidDate As Global.System.Data.DataColumn
        
        Private columnendValidDate As Global.System.Data.DataColumn
        
        Private columnupdateStamp As Global.System.Data.DataColumn
        
        Private columnconveyanceType As Global.System.Data.DataColumn
        
        Private columnconveyanceCode As Global.System.Data.DataColumn
        
        Private columnconveyanceDriver As Global.System.Data.DataColumn
        
        Private columnerrInfo As Global.System.Data.DataColumn
        
        Private columnoperatorUser As Global.System.Data.DataColumn
        
        Private columnbayCode As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendMainTicketRowDeleting As SendMainTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event SendMainTicketRowDeleted As SendMainTicketRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSendMainTicketRow(ByVal row As SendMainTicketRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSendMainTicketRow(ByVal serialNo As String, ByVal checkCode As String, ByVal equipmentAddress As Integer, ByVal transactionNumber As Integer, ByVal unitType As Integer, ByVal blnPrinted As Boolean, ByVal blnStock As Boolean, ByVal shipped As Boolean, ByVal errIndex As Integer, ByVal remark As String, ByVal State As Integer, ByVal nvarMaker As String, ByVal dtMake As Date, ByVal updateUser As String, ByVal updateTime As Date, ByVal beginValidDate As Date, ByVal endValidDate As Date, ByVal updateStamp() As Byte, ByVal conveyanceType As Integer, ByVal conveyanceCode As String, ByVal conveyanceDriver As String, ByVal errInfo As String, ByVal operatorUser As String, ByVal bayCode As String) As SendMainTicketRow
            Dim rowSendMainTicketRow As SendMainTicketRow = CType(Me.NewRow,SendMainTicketRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, serialNo, checkCode, equipmentAddress, transactionNumber, unitType, blnPrinted, blnStock, shipped, errIndex, remark, State, nvarMaker, dtMake, updateUser, updateTime, beginValidDate, endValidDate, updateStamp, conveyanceType, conveyanceCode, conveyanceDriver, errInfo, operatorUser, bayCode}
            rowSendMainTicketRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSendMainTicketRow)
            Return rowSendMainTicketRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByserialNo(ByVal serialNo As String) As SendMainTicketRow
            Return CType(Me.Rows.Find(New Object() {serialNo}),SendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SendMainTicketDataTable = CType(MyBase.Clone,SendMainTicketDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SendMainTicketDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnintID = MyBase.Columns("intID")
            Me.columnserialNo = MyBase.Columns("serialNo")
            Me.columncheckCode = MyBase.Columns("checkCode")
            Me.columnequipmentAddress = MyBase.Columns("equipmentAddress")
            Me.columntransactionNumber = MyBase.Columns("transactionNumber")
            Me.columnunitType = MyBase.Columns("unitType")
            Me.columnblnPrinted = MyBase.Columns("blnPrinted")
            Me.columnblnStock = MyBase.Columns("blnStock")
            Me.columnshipped = MyBase.Columns("shipped")
            Me.columnerrIndex = MyBase.Columns("errIndex")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnState = MyBase.Columns("State")
            Me.columnnvarMaker = MyBase.Columns("nvarMaker")
            Me.columndtMake = MyBase.Columns("dtMake")
            Me.columnupdateUser = MyBase.Columns("updateUser")
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnbeginValidDate = MyBase.Columns("beginValidDate")
            Me.columnendValidDate = MyBase.Columns("endValidDate")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnconveyanceType = MyBase.Columns("conveyanceType")
            Me.columnconveyanceCode = MyBase.Columns("conveyanceCode")
            Me.columnconveyanceDriver = MyBase.Columns("conveyanceDriver")
            Me.columnerrInfo = MyBase.Columns("errInfo")
            Me.columnoperatorUser = MyBase.Columns("operatorUser")
            Me.columnbayCode = MyBase.Columns("bayCode")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnserialNo = New Global.System.Data.DataColumn("serialNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserialNo)
            Me.columncheckCode = New Global.System.Data.DataColumn("checkCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheckCode)
            Me.columnequipmentAddress = New Global.System.Data.DataColumn("equipmentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnequipmentAddress)
            Me.columntransactionNumber = New Global.System.Data.DataColumn("transactionNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransactionNumber)
            Me.columnunitType = New Global.System.Data.DataColumn("unitType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunitType)
            Me.columnblnPrinted = New Global.System.Data.DataColumn("blnPrinted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnPrinted)
            Me.columnblnStock = New Global.System.Data.DataColumn("blnStock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnStock)
            Me.columnshipped = New Global.System.Data.DataColumn("shipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipped)
            Me.columnerrIndex = New Global.System.Data.DataColumn("errIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnnvarMaker = New Global.System.Data.DataColumn("nvarMaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnvarMaker)
            Me.columndtMake = New Global.System.Data.DataColumn("dtMake", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtMake)
            Me.columnupdateUser = New Global.System.Data.DataColumn("updateUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateUser)
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnbeginValidDate = New Global.System.Data.DataColumn("beginValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginValidDate)
            Me.columnendValidDate = New Global.System.Data.DataColumn("endValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendValidDate)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnconveyanceType = New Global.System.Data.DataColumn("conveyanceType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceType)
            Me.columnconveyanceCode = New Global.System.Data.DataColumn("conveyanceCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceCode)
            Me.columnconveyanceDriver = New Global.System.Data.DataColumn("conveyanceDriver", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceDriver)
            Me.columnerrInfo = New Global.System.Data.DataColumn("errInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrInfo)
            Me.columnoperatorUser = New Global.System.Data.DataColumn("operatorUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoperatorUser)
            Me.columnbayCode = New Global.System.Data.DataColumn("bayCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbayCode)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnserialNo}, true))
            Me.columnintID.AutoIncrement = true
            Me.columnintID.AllowDBNull = false
            Me.columnintID.ReadOnly = true
            Me.columnserialNo.AllowDBNull = false
            Me.columnserialNo.Unique = true
            Me.columnserialNo.MaxLength = 11
            Me.columncheckCode.AllowDBNull = false
            Me.columncheckCode.MaxLength = 6
            Me.columnequipmentAddress.DefaultValue = CType(0,Integer)
            Me.columntransactionNumber.DefaultValue = CType(0,Integer)
            Me.columnunitType.AllowDBNull = false
            Me.columnblnPrinted.AllowDBNull = false
            Me.columnblnPrinted.DefaultValue = CType(false,Boolean)
            Me.columnblnStock.AllowDBNull = false
            Me.columnblnStock.DefaultValue = CType(false,Boolean)
            Me.columnshipped.AllowDBNull = false
            Me.columnshipped.DefaultValue = CType(false,Boolean)
            Me.columnremark.AllowDBNull = false
            Me.columnremark.MaxLength = 250
            Me.columnState.AllowDBNull = false
            Me.columnnvarMaker.AllowDBNull = false
            Me.columnnvarMaker.MaxLength = 20
            Me.columndtMake.AllowDBNull = false
            Me.columnupdateUser.AllowDBNull = false
            Me.columnupdateUser.MaxLength = 20
            Me.columnupdateTime.AllowDBNull = false
            Me.columnbeginValidDate.AllowDBNull = false
            Me.columnendValidDate.AllowDBNull = false
            Me.columnupdateStamp.ReadOnly = true
            Me.columnconveyanceType.AllowDBNull = false
            Me.columnconveyanceCode.AllowDBNull = false
            Me.columnconveyanceCode.MaxLength = 20
            Me.columnconveyanceDriver.MaxLength = 20
            Me.columnerrInfo.MaxLength = 100
            Me.columnoperatorUser.MaxLength = 20
            Me.columnbayCode.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSendMainTicketRow() As SendMainTicketRow
            Return CType(Me.NewRow,SendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SendMainTicketRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SendMainTicketRowChangedEvent) Is Nothing) Then
                RaiseEvent SendMainTicketRowChanged(Me, New SendMainTicketRowChangeEvent(CType(e.Row,SendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SendMainTicketRowChangingEvent) Is Nothing) Then
                RaiseEvent SendMainTicketRowChanging(Me, New SendMainTicketRowChangeEvent(CType(e.Row,SendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SendMainTicketRowDeletedEvent) Is Nothing) Then
                RaiseEvent SendMainTicketRowDeleted(Me, New SendMainTicketRowChangeEvent(CType(e.Row,SendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SendMainTicketRowDeletingEvent) Is Nothing) Then
                RaiseEvent SendMainTicketRowDeleting(Me, New SendMainTicketRowChangeEvent(CType(e.Row,SendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSendMainTicketRow(ByVal row As SendMainTicketRow)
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
            attribute2.FixedValue = "SendMainTicketDataTable"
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
        
        Private Sub SendMainTicketDataTable_SendMainTicketRowChanging(ByVal sender As Object, ByVal e As SendMainTicketRowChangeEvent)
            
        End Sub
    End Class
    
    '''<summary>
    '''出库明细票
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SendSubTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of SendSubTicketRow)
        
        Private columnintID As Global.System.Data.DataColumn
        
        Private columnmainID As Global.System.Data.DataColumn
        
        Private columnplanID As Global.System.Data.DataColumn
        
        Private columnbill_of_ladingCode As Global.System.Data.DataColumn
        
        Private columngoodsCode As Global.System.Data.DataColumn
        
        Private columncabinIndex As Global.System.Data.DataColumn
        
        Private columntankCode As Global.System.Data.DataColumn
        
        Private columnslotID As Global.System.Data.DataColumn
        
        Private columninstrumentAddress As Global.System.Data.DataColumn
        
        Private columnarmIndex As Global.System.Data.DataColumn
        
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
        
        Private columnshipped As Global.System.Data.DataColumn
        
        Private columnerrIndex As Global.System.Data.DataColumn
        
        Private columntemperature As Global.System.Data.DataColumn
        
        Private columnlastTemperature As Global.System.Data.DataColumn
        
        Private columndensity As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnintState As Global.System.Data.DataColumn
        
        Private columnupdateStamp As Global.System.Data.DataColumn
        
        Private columnshipperCode As Global.System.Data.DataColumn
        
        Private columncustomerCode As Global.System.Data.DataColumn
        
        Private columncabinCode As Global.System.Data.DataColumn
        
        Private columnbeginFillTime As Global.System.Data.DataColumn
        
        Private columnendFillTime As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SendSubTicket"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property intIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property mainIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmainID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property planIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnplanID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bill_of_ladingCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_of_ladingCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property goodsCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngoodsCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cabinIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncabinIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property tankCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntankCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property slotIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnslotID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property instrumentAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninstrumentAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property armIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarmIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cabinMaxAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncabinMaxAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property surplusAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsurplusAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property presetAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpresetAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property realAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrealAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property entryNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnentryNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property grossAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngrossAmount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property netAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnetAmount
            End Get
        End Property
        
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
        
    End Class
    
End Class
