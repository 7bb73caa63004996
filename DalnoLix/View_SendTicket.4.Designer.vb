Option Strict Off
Option Explicit On

Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TempView_SendTicket1DataTable
        Inherits Global.System.Data.TypedTableBase(Of TempView_SendTicket1Row)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TempView_SendTicket1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TempView_SendTicket1RowChangedEvent) Is Nothing) Then
                RaiseEvent TempView_SendTicket1RowChanged(Me, New TempView_SendTicket1RowChangeEvent(CType(e.Row,TempView_SendTicket1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TempView_SendTicket1RowChangingEvent) Is Nothing) Then
                RaiseEvent TempView_SendTicket1RowChanging(Me, New TempView_SendTicket1RowChangeEvent(CType(e.Row,TempView_SendTicket1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TempView_SendTicket1RowDeletedEvent) Is Nothing) Then
                RaiseEvent TempView_SendTicket1RowDeleted(Me, New TempView_SendTicket1RowChangeEvent(CType(e.Row,TempView_SendTicket1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TempView_SendTicket1RowDeletingEvent) Is Nothing) Then
                RaiseEvent TempView_SendTicket1RowDeleting(Me, New TempView_SendTicket1RowChangeEvent(CType(e.Row,TempView_SendTicket1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveTempView_SendTicket1Row(ByVal row As TempView_SendTicket1Row)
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
            attribute2.FixedValue = "TempView_SendTicket1DataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class View_SendTicketRow
        Inherits Global.System.Data.DataRow
        
        Private tableView_SendTicket As View_SendTicketDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableView_SendTicket = CType(Me.Table,View_SendTicketDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property serialNo() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.serialNoColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.serialNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property checkCode() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.checkCodeColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.checkCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property equipmentAddress() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.equipmentAddressColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““equipmentAddress””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.equipmentAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property transactionNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.transactionNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““transactionNumber””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.transactionNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceType() As Integer
            Get
                Return CType(Me(Me.tableView_SendTicket.conveyanceTypeColumn),Integer)
            End Get
            Set
                Me(Me.tableView_SendTicket.conveyanceTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceCode() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.conveyanceCodeColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.conveyanceCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceDriver() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.conveyanceDriverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““conveyanceDriver””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.conveyanceDriverColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property operatorUser() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.operatorUserColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““operatorUser””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.operatorUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property beginValidDate() As Date
            Get
                Return CType(Me(Me.tableView_SendTicket.beginValidDateColumn),Date)
            End Get
            Set
                Me(Me.tableView_SendTicket.beginValidDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property unitType() As Integer
            Get
                Return CType(Me(Me.tableView_SendTicket.unitTypeColumn),Integer)
            End Get
            Set
                Me(Me.tableView_SendTicket.unitTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endValidDate() As Date
            Get
                Return CType(Me(Me.tableView_SendTicket.endValidDateColumn),Date)
            End Get
            Set
                Me(Me.tableView_SendTicket.endValidDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnPrinted() As Boolean
            Get
                Return CType(Me(Me.tableView_SendTicket.blnPrintedColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_SendTicket.blnPrintedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnStock() As Boolean
            Get
                Return CType(Me(Me.tableView_SendTicket.blnStockColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_SendTicket.blnStockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainShipped() As Boolean
            Get
                Return CType(Me(Me.tableView_SendTicket.mainShippedColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_SendTicket.mainShippedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainErrIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.mainErrIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““mainErrIndex””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.mainErrIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainRemark() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.mainRemarkColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.mainRemarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property State() As Integer
            Get
                Return CType(Me(Me.tableView_SendTicket.StateColumn),Integer)
            End Get
            Set
                Me(Me.tableView_SendTicket.StateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property nvarMaker() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.nvarMakerColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.nvarMakerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtMake() As Date
            Get
                Return CType(Me(Me.tableView_SendTicket.dtMakeColumn),Date)
            End Get
            Set
                Me(Me.tableView_SendTicket.dtMakeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateUser() As String
            Get
                Return CType(Me(Me.tableView_SendTicket.updateUserColumn),String)
            End Get
            Set
                Me(Me.tableView_SendTicket.updateUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainUpdateStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.mainUpdateStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““mainUpdateStamp””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.mainUpdateStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateTime() As Date
            Get
                Return CType(Me(Me.tableView_SendTicket.updateTimeColumn),Date)
            End Get
            Set
                Me(Me.tableView_SendTicket.updateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.mainIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““mainID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.mainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property planID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.planIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““planID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.planIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_of_ladingCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.bill_of_ladingCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““bill_of_ladingCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.bill_of_ladingCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property goodsCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.goodsCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““goodsCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.goodsCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipperCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.shipperCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““shipperCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.shipperCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property customerCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.customerCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““customerCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.customerCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.cabinIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““cabinIndex””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.cabinIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.cabinCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““cabinCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.cabinCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tankCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.tankCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““tankCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.tankCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property instrumentAddress() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.instrumentAddressColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““instrumentAddress””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.instrumentAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property armIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.armIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““armIndex””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.armIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property slotID() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.slotIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““slotID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.slotIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinMaxAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.cabinMaxAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““View_SendTicket””中列““cabinMaxAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.cabinMaxAmountColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
