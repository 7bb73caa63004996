Option Strict Off
Option Explicit On

Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_SendTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_SendTicketRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnserialNo = New Global.System.Data.DataColumn("serialNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserialNo)
            Me.columncheckCode = New Global.System.Data.DataColumn("checkCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheckCode)
            Me.columnequipmentAddress = New Global.System.Data.DataColumn("equipmentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnequipmentAddress)
            Me.columntransactionNumber = New Global.System.Data.DataColumn("transactionNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransactionNumber)
            Me.columnconveyanceType = New Global.System.Data.DataColumn("conveyanceType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceType)
            Me.columnconveyanceCode = New Global.System.Data.DataColumn("conveyanceCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceCode)
            Me.columnconveyanceDriver = New Global.System.Data.DataColumn("conveyanceDriver", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceDriver)
            Me.columnoperatorUser = New Global.System.Data.DataColumn("operatorUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoperatorUser)
            Me.columnbeginValidDate = New Global.System.Data.DataColumn("beginValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginValidDate)
            Me.columnunitType = New Global.System.Data.DataColumn("unitType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunitType)
            Me.columnendValidDate = New Global.System.Data.DataColumn("endValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendValidDate)
            Me.columnblnPrinted = New Global.System.Data.DataColumn("blnPrinted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnPrinted)
            Me.columnblnStock = New Global.System.Data.DataColumn("blnStock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnStock)
            Me.columnmainShipped = New Global.System.Data.DataColumn("mainShipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainShipped)
            Me.columnmainErrIndex = New Global.System.Data.DataColumn("mainErrIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainErrIndex)
            Me.columnmainRemark = New Global.System.Data.DataColumn("mainRemark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainRemark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnnvarMaker = New Global.System.Data.DataColumn("nvarMaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnvarMaker)
            Me.columndtMake = New Global.System.Data.DataColumn("dtMake", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtMake)
            Me.columnupdateUser = New Global.System.Data.DataColumn("updateUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateUser)
            Me.columnmainUpdateStamp = New Global.System.Data.DataColumn("mainUpdateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainUpdateStamp)
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnmainID = New Global.System.Data.DataColumn("mainID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainID)
            Me.columnplanID = New Global.System.Data.DataColumn("planID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplanID)
            Me.columnbill_of_ladingCode = New Global.System.Data.DataColumn("bill_of_ladingCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_of_ladingCode)
            Me.columngoodsCode = New Global.System.Data.DataColumn("goodsCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoodsCode)
            Me.columnshipperCode = New Global.System.Data.DataColumn("shipperCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipperCode)
            Me.columncustomerCode = New Global.System.Data.DataColumn("customerCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomerCode)
            Me.columncabinIndex = New Global.System.Data.DataColumn("cabinIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinIndex)
            Me.columncabinCode = New Global.System.Data.DataColumn("cabinCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinCode)
            Me.columntankCode = New Global.System.Data.DataColumn("tankCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntankCode)
            Me.columninstrumentAddress = New Global.System.Data.DataColumn("instrumentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress)
            Me.columnarmIndex = New Global.System.Data.DataColumn("armIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex)
            Me.columnslotID = New Global.System.Data.DataColumn("slotID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslotID)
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
            Me.columnerrIndex = New Global.System.Data.DataColumn("errIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex)
            Me.columnerrInfo = New Global.System.Data.DataColumn("errInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrInfo)
            Me.columntemperature = New Global.System.Data.DataColumn("temperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntemperature)
            Me.columnlastTemperature = New Global.System.Data.DataColumn("lastTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastTemperature)
            Me.columndensity = New Global.System.Data.DataColumn("density", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndensity)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnshipped = New Global.System.Data.DataColumn("shipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipped)
            Me.columnintState = New Global.System.Data.DataColumn("intState", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintState)
            Me.columnbeginFillTime = New Global.System.Data.DataColumn("beginFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginFillTime)
            Me.columnendFillTime = New Global.System.Data.DataColumn("endFillTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendFillTime)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnbayCode = New Global.System.Data.DataColumn("bayCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbayCode)
            Me.columnserialNo.AllowDBNull = false
            Me.columnserialNo.MaxLength = 11
            Me.columncheckCode.AllowDBNull = false
            Me.columncheckCode.MaxLength = 4
            Me.columnconveyanceType.AllowDBNull = false
            Me.columnconveyanceCode.AllowDBNull = false
            Me.columnconveyanceCode.MaxLength = 20
            Me.columnconveyanceDriver.MaxLength = 20
            Me.columnoperatorUser.MaxLength = 20
            Me.columnbeginValidDate.AllowDBNull = false
            Me.columnunitType.AllowDBNull = false
            Me.columnendValidDate.AllowDBNull = false
            Me.columnblnPrinted.AllowDBNull = false
            Me.columnblnStock.AllowDBNull = false
            Me.columnmainShipped.AllowDBNull = false
            Me.columnmainRemark.AllowDBNull = false
            Me.columnmainRemark.MaxLength = 250
            Me.columnState.AllowDBNull = false
            Me.columnnvarMaker.AllowDBNull = false
            Me.columnnvarMaker.MaxLength = 20
            Me.columndtMake.AllowDBNull = false
            Me.columnupdateUser.AllowDBNull = false
            Me.columnupdateUser.MaxLength = 20
            Me.columnmainUpdateStamp.ReadOnly = true
            Me.columnupdateTime.AllowDBNull = false
            Me.columnbill_of_ladingCode.MaxLength = 50
            Me.columngoodsCode.MaxLength = 20
            Me.columnshipperCode.MaxLength = 20
            Me.columncustomerCode.MaxLength = 20
            Me.columncabinCode.MaxLength = 20
            Me.columntankCode.MaxLength = 20
            Me.columnslotID.MaxLength = 20
            Me.columnerrInfo.MaxLength = 100
            Me.columnremark.MaxLength = 250
            Me.columnupdateStamp.ReadOnly = true
            Me.columnintID.AutoIncrement = true
            Me.columnintID.ReadOnly = true
            Me.columnbayCode.MaxLength = 50
            Me.ExtendedProperties.Add("Generator_TablePropName", "_View_SendTicket")
            Me.ExtendedProperties.Add("Generator_UserTableName", "View_SendTicket")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewView_SendTicketRow() As View_SendTicketRow
            Return CType(Me.NewRow,View_SendTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New View_SendTicketRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(View_SendTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.View_SendTicketRowChangedEvent) Is Nothing) Then
                RaiseEvent View_SendTicketRowChanged(Me, New View_SendTicketRowChangeEvent(CType(e.Row,View_SendTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.View_SendTicketRowChangingEvent) Is Nothing) Then
                RaiseEvent View_SendTicketRowChanging(Me, New View_SendTicketRowChangeEvent(CType(e.Row,View_SendTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.View_SendTicketRowDeletedEvent) Is Nothing) Then
                RaiseEvent View_SendTicketRowDeleted(Me, New View_SendTicketRowChangeEvent(CType(e.Row,View_SendTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.View_SendTicketRowDeletingEvent) Is Nothing) Then
                RaiseEvent View_SendTicketRowDeleting(Me, New View_SendTicketRowChangeEvent(CType(e.Row,View_SendTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveView_SendTicketRow(ByVal row As View_SendTicketRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As View_SendTicket = New View_SendTicket()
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
            attribute2.FixedValue = "View_SendTicketDataTable"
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TempView_SendTicket1DataTable
        Inherits Global.System.Data.TypedTableBase(Of TempView_SendTicket1Row)
        
        Private columnserialNo As Global.System.Data.DataColumn
        
        Private columncheckCode As Global.System.Data.DataColumn
        
        Private columnequipmentAddress As Global.System.Data.DataColumn
        
        Private columnbayCode As Global.System.Data.DataColumn
        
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
        
        Private columnStateString As Global.System.Data.DataColumn
        
        Private columnunitTypeString As Global.System.Data.DataColumn
        
        Private columnconveyanceTypeString As Global.System.Data.DataColumn
        
        Private columnmainIDCount As Global.System.Data.DataColumn
        
        Private columnplanID1 As Global.System.Data.DataColumn
        
        Private columnbill_of_ladingCode1 As Global.System.Data.DataColumn
        
        Private columncabinIndex1 As Global.System.Data.DataColumn
        
        Private columntankCode1 As Global.System.Data.DataColumn
        
        Private columnslotID1 As Global.System.Data.DataColumn
        
        Private columninstrumentAddress1 As Global.System.Data.DataColumn
        
        Private columnarmIndex1 As Global.System.Data.DataColumn
        
        Private columncabinMaxAmount1 As Global.System.Data.DataColumn
        
        Private columnsurplusAmount1 As Global.System.Data.DataColumn
        
        Private columnpresetAmount1 As Global.System.Data.DataColumn
        
        Private columnrealAmount1 As Global.System.Data.DataColumn
        
        Private columnentryNumber1 As Global.System.Data.DataColumn
        
        Private columngrossAmount1 As Global.System.Data.DataColumn
        
        Private columnnetAmount1 As Global.System.Data.DataColumn
        
        Private columnaccumGrossBeforeAmount1 As Global.System.Data.DataColumn
        
        Private columnaccumGrossAfterAmount1 As Global.System.Data.DataColumn
        
        Private columnaccumNetBeforeAmount1 As Global.System.Data.DataColumn
        
        Private columnaccumNetAfterAmount1 As Global.System.Data.DataColumn
        
        Private columnerrIndex1 As Global.System.Data.DataColumn
        
        Private columntemperature1 As Global.System.Data.DataColumn
        
        Private columnlastTemperature1 As Global.System.Data.DataColumn
        
        Private columndensity1 As Global.System.Data.DataColumn
        
        Private columnintState1 As Global.System.Data.DataColumn
        
        Private columnbeginFillTime1 As Global.System.Data.DataColumn
        
        Private columnendFillTime1 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TempView_SendTicket1"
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
        Public ReadOnly Property serialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property checkCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheckCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property equipmentAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnequipmentAddress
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property transactionNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntransactionNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceDriverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceDriver
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property operatorUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoperatorUser
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property beginValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbeginValidDate
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempView_SendTicket1RowChanging As TempView_SendTicket1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempView_SendTicket1RowChanged As TempView_SendTicket1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempView_SendTicket1RowDeleting As TempView_SendTicket1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempView_SendTicket1RowDeleted As TempView_SendTicket1RowChangeEventHandler
        
    End Class
    
End Class
