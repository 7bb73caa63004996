'''<summary>
'''代表一个强类型化数据集。
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(True),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("View_SendTicketSum"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class View_SendTicketSum
    Inherits Global.System.Data.DataSet
    
    Private tableView_SendTicket As View_SendTicketDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("View_SendTicket")) Is Nothing) Then
                MyBase.Tables.Add(New View_SendTicketDataTable(ds.Tables("View_SendTicket")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property View_SendTicket() As View_SendTicketDataTable
        Get
            Return Me.tableView_SendTicket
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As View_SendTicketSum = CType(MyBase.Clone,View_SendTicketSum)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("View_SendTicket")) Is Nothing) Then
                MyBase.Tables.Add(New View_SendTicketDataTable(ds.Tables("View_SendTicket")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableView_SendTicket = CType(MyBase.Tables("View_SendTicket"),View_SendTicketDataTable)
        If (initTable = true) Then
            If (Not (Me.tableView_SendTicket) Is Nothing) Then
                Me.tableView_SendTicket.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "View_SendTicketSum"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/View_SendTicketSum.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableView_SendTicket = New View_SendTicketDataTable()
        MyBase.Tables.Add(Me.tableView_SendTicket)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeView_SendTicket() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As View_SendTicketSum = New View_SendTicketSum()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub View_SendTicketRowChangeEventHandler(ByVal sender As Object, ByVal e As View_SendTicketRowChangeEvent)
    
    '''<summary>
    '''代表 View_SendTicket 的强类型化表。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class View_SendTicketDataTable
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
        
        Private columnupdateTime As Global.System.Data.DataColumn
        
        Private columnmainID As Global.System.Data.DataColumn
        
        Private columnadditiveAmount1 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount2 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount3 As Global.System.Data.DataColumn
        
        Private columnadditiveAmount4 As Global.System.Data.DataColumn
        
        Private columnmainIDCount As Global.System.Data.DataColumn
        
        Private columnplanID1 As Global.System.Data.DataColumn
        
        Private columnbill_of_ladingCode1 As Global.System.Data.DataColumn
        
        Private columngoodsCode1 As Global.System.Data.DataColumn
        
        Private columnshipperCode1 As Global.System.Data.DataColumn
        
        Private columncustomerCode1 As Global.System.Data.DataColumn
        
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
        
        Private columnbayCode As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "View_SendTicket"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property unitTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunitType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property endValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnendValidDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property blnPrintedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnblnPrinted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property blnStockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnblnStock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property mainShippedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmainShipped
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property mainErrIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmainErrIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property mainRemarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmainRemark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nvarMakerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnvarMaker
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dtMakeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndtMake
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateUser
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateTime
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
        Public ReadOnly Property mainIDCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmainIDCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property planID1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnplanID1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bill_of_ladingCode1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_of_ladingCode1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property goodsCode1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columngoodsCode1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property shipperCode1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipperCode1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property customerCode1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncustomerCode1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cabinIndex1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncabinIndex1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property tankCode1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntankCode1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property slotID1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnslotID1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property instrumentAddress1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columninstrumentAddress1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property armIndex1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnarmIndex1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cabinMaxAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columncabinMaxAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property surplusAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnsurplusAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property presetAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnpresetAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property realAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrealAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property entryNumber1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnentryNumber1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property grossAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columngrossAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property netAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnnetAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumGrossBeforeAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumGrossBeforeAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumGrossAfterAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumGrossAfterAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumNetBeforeAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumNetBeforeAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property accumNetAfterAmount1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnaccumNetAfterAmount1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property errIndex1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnerrIndex1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property temperature1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntemperature1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lastTemperature1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnlastTemperature1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property density1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndensity1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property intState1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnintState1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property beginFillTime1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnbeginFillTime1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property endFillTime1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnendFillTime1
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
                    ByVal updateTime As Date,  _
                    ByVal mainID As Integer,  _
                    ByVal additiveAmount1 As Decimal,  _
                    ByVal additiveAmount2 As Decimal,  _
                    ByVal additiveAmount3 As Decimal,  _
                    ByVal additiveAmount4 As Decimal,  _
                    ByVal mainIDCount As Integer,  _
                    ByVal planID1 As Integer,  _
                    ByVal bill_of_ladingCode1 As String,  _
                    ByVal goodsCode1 As String,  _
                    ByVal shipperCode1 As String,  _
                    ByVal customerCode1 As String,  _
                    ByVal cabinIndex1 As Integer,  _
                    ByVal tankCode1 As String,  _
                    ByVal slotID1 As String,  _
                    ByVal instrumentAddress1 As Integer,  _
                    ByVal armIndex1 As Integer,  _
                    ByVal cabinMaxAmount1 As Decimal,  _
                    ByVal surplusAmount1 As Decimal,  _
                    ByVal presetAmount1 As Decimal,  _
                    ByVal realAmount1 As Decimal,  _
                    ByVal entryNumber1 As Integer,  _
                    ByVal grossAmount1 As Decimal,  _
                    ByVal netAmount1 As Decimal,  _
                    ByVal accumGrossBeforeAmount1 As Decimal,  _
                    ByVal accumGrossAfterAmount1 As Decimal,  _
                    ByVal accumNetBeforeAmount1 As Decimal,  _
                    ByVal accumNetAfterAmount1 As Decimal,  _
                    ByVal errIndex1 As Integer,  _
                    ByVal temperature1 As Double,  _
                    ByVal lastTemperature1 As Double,  _
                    ByVal density1 As Double,  _
                    ByVal intState1 As Integer,  _
                    ByVal beginFillTime1 As Date,  _
                    ByVal endFillTime1 As Date,  _
                    ByVal bayCode As String) As View_SendTicketRow
            Dim rowView_SendTicketRow As View_SendTicketRow = CType(Me.NewRow,View_SendTicketRow)
            Dim columnValuesArray() As Object = New Object() {serialNo, checkCode, equipmentAddress, transactionNumber, conveyanceType, conveyanceCode, conveyanceDriver, operatorUser, beginValidDate, unitType, endValidDate, blnPrinted, blnStock, mainShipped, mainErrIndex, mainRemark, State, nvarMaker, dtMake, updateUser, updateTime, mainID, additiveAmount1, additiveAmount2, additiveAmount3, additiveAmount4, mainIDCount, planID1, bill_of_ladingCode1, goodsCode1, shipperCode1, customerCode1, cabinIndex1, tankCode1, slotID1, instrumentAddress1, armIndex1, cabinMaxAmount1, surplusAmount1, presetAmount1, realAmount1, entryNumber1, grossAmount1, netAmount1, accumGrossBeforeAmount1, accumGrossAfterAmount1, accumNetBeforeAmount1, accumNetAfterAmount1, errIndex1, temperature1, lastTemperature1, density1, intState1, beginFillTime1, endFillTime1, bayCode}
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
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnmainID = MyBase.Columns("mainID")
            Me.columnadditiveAmount1 = MyBase.Columns("additiveAmount1")
            Me.columnadditiveAmount2 = MyBase.Columns("additiveAmount2")
            Me.columnadditiveAmount3 = MyBase.Columns("additiveAmount3")
            Me.columnadditiveAmount4 = MyBase.Columns("additiveAmount4")
            Me.columnmainIDCount = MyBase.Columns("mainIDCount")
            Me.columnplanID1 = MyBase.Columns("planID1")
            Me.columnbill_of_ladingCode1 = MyBase.Columns("bill_of_ladingCode1")
            Me.columngoodsCode1 = MyBase.Columns("goodsCode1")
            Me.columnshipperCode1 = MyBase.Columns("shipperCode1")
            Me.columncustomerCode1 = MyBase.Columns("customerCode1")
            Me.columncabinIndex1 = MyBase.Columns("cabinIndex1")
            Me.columntankCode1 = MyBase.Columns("tankCode1")
            Me.columnslotID1 = MyBase.Columns("slotID1")
            Me.columninstrumentAddress1 = MyBase.Columns("instrumentAddress1")
            Me.columnarmIndex1 = MyBase.Columns("armIndex1")
            Me.columncabinMaxAmount1 = MyBase.Columns("cabinMaxAmount1")
            Me.columnsurplusAmount1 = MyBase.Columns("surplusAmount1")
            Me.columnpresetAmount1 = MyBase.Columns("presetAmount1")
            Me.columnrealAmount1 = MyBase.Columns("realAmount1")
            Me.columnentryNumber1 = MyBase.Columns("entryNumber1")
            Me.columngrossAmount1 = MyBase.Columns("grossAmount1")
            Me.columnnetAmount1 = MyBase.Columns("netAmount1")
            Me.columnaccumGrossBeforeAmount1 = MyBase.Columns("accumGrossBeforeAmount1")
            Me.columnaccumGrossAfterAmount1 = MyBase.Columns("accumGrossAfterAmount1")
            Me.columnaccumNetBeforeAmount1 = MyBase.Columns("accumNetBeforeAmount1")
            Me.columnaccumNetAfterAmount1 = MyBase.Columns("accumNetAfterAmount1")
            Me.columnerrIndex1 = MyBase.Columns("errIndex1")
            Me.columntemperature1 = MyBase.Columns("temperature1")
            Me.columnlastTemperature1 = MyBase.Columns("lastTemperature1")
            Me.columndensity1 = MyBase.Columns("density1")
            Me.columnintState1 = MyBase.Columns("intState1")
            Me.columnbeginFillTime1 = MyBase.Columns("beginFillTime1")
            Me.columnendFillTime1 = MyBase.Columns("endFillTime1")
            Me.columnbayCode = MyBase.Columns("bayCode")
        End Sub
        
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
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnmainID = New Global.System.Data.DataColumn("mainID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainID)
            Me.columnadditiveAmount1 = New Global.System.Data.DataColumn("additiveAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount1)
            Me.columnadditiveAmount2 = New Global.System.Data.DataColumn("additiveAmount2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount2)
            Me.columnadditiveAmount3 = New Global.System.Data.DataColumn("additiveAmount3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount3)
            Me.columnadditiveAmount4 = New Global.System.Data.DataColumn("additiveAmount4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadditiveAmount4)
            Me.columnmainIDCount = New Global.System.Data.DataColumn("mainIDCount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmainIDCount)
            Me.columnplanID1 = New Global.System.Data.DataColumn("planID1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnplanID1)
            Me.columnbill_of_ladingCode1 = New Global.System.Data.DataColumn("bill_of_ladingCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_of_ladingCode1)
            Me.columngoodsCode1 = New Global.System.Data.DataColumn("goodsCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoodsCode1)
            Me.columnshipperCode1 = New Global.System.Data.DataColumn("shipperCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipperCode1)
            Me.columncustomerCode1 = New Global.System.Data.DataColumn("customerCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomerCode1)
            Me.columncabinIndex1 = New Global.System.Data.DataColumn("cabinIndex1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinIndex1)
            Me.columntankCode1 = New Global.System.Data.DataColumn("tankCode1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntankCode1)
            Me.columnslotID1 = New Global.System.Data.DataColumn("slotID1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnslotID1)
            Me.columninstrumentAddress1 = New Global.System.Data.DataColumn("instrumentAddress1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress1)
            Me.columnarmIndex1 = New Global.System.Data.DataColumn("armIndex1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex1)
            Me.columncabinMaxAmount1 = New Global.System.Data.DataColumn("cabinMaxAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncabinMaxAmount1)
            Me.columnsurplusAmount1 = New Global.System.Data.DataColumn("surplusAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsurplusAmount1)
            Me.columnpresetAmount1 = New Global.System.Data.DataColumn("presetAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpresetAmount1)
            Me.columnrealAmount1 = New Global.System.Data.DataColumn("realAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrealAmount1)
            Me.columnentryNumber1 = New Global.System.Data.DataColumn("entryNumber1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnentryNumber1)
            Me.columngrossAmount1 = New Global.System.Data.DataColumn("grossAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrossAmount1)
            Me.columnnetAmount1 = New Global.System.Data.DataColumn("netAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnetAmount1)
            Me.columnaccumGrossBeforeAmount1 = New Global.System.Data.DataColumn("accumGrossBeforeAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossBeforeAmount1)
            Me.columnaccumGrossAfterAmount1 = New Global.System.Data.DataColumn("accumGrossAfterAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumGrossAfterAmount1)
            Me.columnaccumNetBeforeAmount1 = New Global.System.Data.DataColumn("accumNetBeforeAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetBeforeAmount1)
            Me.columnaccumNetAfterAmount1 = New Global.System.Data.DataColumn("accumNetAfterAmount1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccumNetAfterAmount1)
            Me.columnerrIndex1 = New Global.System.Data.DataColumn("errIndex1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex1)
            Me.columntemperature1 = New Global.System.Data.DataColumn("temperature1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntemperature1)
            Me.columnlastTemperature1 = New Global.System.Data.DataColumn("lastTemperature1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastTemperature1)
            Me.columndensity1 = New Global.System.Data.DataColumn("density1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndensity1)
            Me.columnintState1 = New Global.System.Data.DataColumn("intState1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintState1)
            Me.columnbeginFillTime1 = New Global.System.Data.DataColumn("beginFillTime1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginFillTime1)
            Me.columnendFillTime1 = New Global.System.Data.DataColumn("endFillTime1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendFillTime1)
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
            Me.columnupdateTime.AllowDBNull = false
            Me.columnmainIDCount.ReadOnly = true
            Me.columnplanID1.ReadOnly = true
            Me.columnbill_of_ladingCode1.ReadOnly = true
            Me.columnbill_of_ladingCode1.MaxLength = 50
            Me.columngoodsCode1.ReadOnly = true
            Me.columngoodsCode1.MaxLength = 20
            Me.columnshipperCode1.ReadOnly = true
            Me.columnshipperCode1.MaxLength = 20
            Me.columncustomerCode1.ReadOnly = true
            Me.columncustomerCode1.MaxLength = 20
            Me.columncabinIndex1.ReadOnly = true
            Me.columntankCode1.ReadOnly = true
            Me.columntankCode1.MaxLength = 20
            Me.columnslotID1.ReadOnly = true
            Me.columnslotID1.MaxLength = 20
            Me.columninstrumentAddress1.ReadOnly = true
            Me.columnarmIndex1.ReadOnly = true
            Me.columncabinMaxAmount1.ReadOnly = true
            Me.columnsurplusAmount1.ReadOnly = true
            Me.columnpresetAmount1.ReadOnly = true
            Me.columnrealAmount1.ReadOnly = true
            Me.columnentryNumber1.ReadOnly = true
            Me.columngrossAmount1.ReadOnly = true
            Me.columnnetAmount1.ReadOnly = true
            Me.columnaccumGrossBeforeAmount1.ReadOnly = true
            Me.columnaccumGrossAfterAmount1.ReadOnly = true
            Me.columnaccumNetBeforeAmount1.ReadOnly = true
            Me.columnaccumNetAfterAmount1.ReadOnly = true
            Me.columnerrIndex1.ReadOnly = true
            Me.columntemperature1.ReadOnly = true
            Me.columnlastTemperature1.ReadOnly = true
            Me.columndensity1.ReadOnly = true
            Me.columnintState1.ReadOnly = true
            Me.columnbeginFillTime1.ReadOnly = true
            Me.columnendFillTime1.ReadOnly = true
            Me.columnbayCode.MaxLength = 50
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
            Dim ds As View_SendTicketSum = New View_SendTicketSum()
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
    '''表示强类型化 DataRow 的类。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class View_SendTicketRow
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""equipmentAddress""的值为 DBNull。", e)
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""transactionNumber""的值为 DBNull。", e)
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""conveyanceDriver""的值为 DBNull。", e)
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""operatorUser""的值为 DBNull。", e)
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""mainErrIndex""的值为 DBNull。", e)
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
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""mainID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.mainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.additiveAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""additiveAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.additiveAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.additiveAmount2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""additiveAmount2""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.additiveAmount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.additiveAmount3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""additiveAmount3""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.additiveAmount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.additiveAmount4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""additiveAmount4""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.additiveAmount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainIDCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.mainIDCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""mainIDCount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.mainIDCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property planID1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.planID1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""planID1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.planID1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_of_ladingCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.bill_of_ladingCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""bill_of_ladingCode1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.bill_of_ladingCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property goodsCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.goodsCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""goodsCode1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.goodsCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipperCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.shipperCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""shipperCode1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.shipperCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property customerCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.customerCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""customerCode1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.customerCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinIndex1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.cabinIndex1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""cabinIndex1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.cabinIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tankCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.tankCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""tankCode1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.tankCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property slotID1() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.slotID1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""slotID1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.slotID1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property instrumentAddress1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.instrumentAddress1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""instrumentAddress1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.instrumentAddress1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property armIndex1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.armIndex1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""armIndex1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.armIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinMaxAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.cabinMaxAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""cabinMaxAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.cabinMaxAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property surplusAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.surplusAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""surplusAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.surplusAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property presetAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.presetAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""presetAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.presetAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property realAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.realAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""realAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.realAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property entryNumber1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.entryNumber1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""entryNumber1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.entryNumber1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grossAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.grossAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""grossAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.grossAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property netAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.netAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""netAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.netAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossBeforeAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumGrossBeforeAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumGrossBeforeAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumGrossBeforeAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossAfterAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumGrossAfterAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumGrossAfterAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumGrossAfterAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetBeforeAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumNetBeforeAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumNetBeforeAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumNetBeforeAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetAfterAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumNetAfterAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumNetAfterAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumNetAfterAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errIndex1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.errIndex1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""errIndex1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.errIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property temperature1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.temperature1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""temperature1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.temperature1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lastTemperature1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.lastTemperature1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""lastTemperature1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.lastTemperature1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property density1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.density1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""density1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.density1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intState1() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.intState1Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""intState1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.intState1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property beginFillTime1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.beginFillTime1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""beginFillTime1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.beginFillTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endFillTime1() As Date
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.endFillTime1Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""endFillTime1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.endFillTime1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bayCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.bayCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""bayCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.bayCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsequipmentAddressNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.equipmentAddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetequipmentAddressNull()
            Me(Me.tableView_SendTicket.equipmentAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IstransactionNumberNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.transactionNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SettransactionNumberNull()
            Me(Me.tableView_SendTicket.transactionNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsconveyanceDriverNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.conveyanceDriverColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetconveyanceDriverNull()
            Me(Me.tableView_SendTicket.conveyanceDriverColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsoperatorUserNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.operatorUserColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetoperatorUserNull()
            Me(Me.tableView_SendTicket.operatorUserColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsmainErrIndexNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.mainErrIndexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetmainErrIndexNull()
            Me(Me.tableView_SendTicket.mainErrIndexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsmainIDNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.mainIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetmainIDNull()
            Me(Me.tableView_SendTicket.mainIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsadditiveAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.additiveAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetadditiveAmount1Null()
            Me(Me.tableView_SendTicket.additiveAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsadditiveAmount2Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.additiveAmount2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetadditiveAmount2Null()
            Me(Me.tableView_SendTicket.additiveAmount2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsadditiveAmount3Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.additiveAmount3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetadditiveAmount3Null()
            Me(Me.tableView_SendTicket.additiveAmount3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsadditiveAmount4Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.additiveAmount4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetadditiveAmount4Null()
            Me(Me.tableView_SendTicket.additiveAmount4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsmainIDCountNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.mainIDCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetmainIDCountNull()
            Me(Me.tableView_SendTicket.mainIDCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsplanID1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.planID1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetplanID1Null()
            Me(Me.tableView_SendTicket.planID1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isbill_of_ladingCode1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.bill_of_ladingCode1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setbill_of_ladingCode1Null()
            Me(Me.tableView_SendTicket.bill_of_ladingCode1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsgoodsCode1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.goodsCode1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetgoodsCode1Null()
            Me(Me.tableView_SendTicket.goodsCode1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsshipperCode1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.shipperCode1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetshipperCode1Null()
            Me(Me.tableView_SendTicket.shipperCode1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscustomerCode1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.customerCode1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcustomerCode1Null()
            Me(Me.tableView_SendTicket.customerCode1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscabinIndex1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.cabinIndex1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcabinIndex1Null()
            Me(Me.tableView_SendTicket.cabinIndex1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IstankCode1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.tankCode1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SettankCode1Null()
            Me(Me.tableView_SendTicket.tankCode1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsslotID1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.slotID1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetslotID1Null()
            Me(Me.tableView_SendTicket.slotID1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsinstrumentAddress1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.instrumentAddress1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetinstrumentAddress1Null()
            Me(Me.tableView_SendTicket.instrumentAddress1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsarmIndex1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.armIndex1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetarmIndex1Null()
            Me(Me.tableView_SendTicket.armIndex1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscabinMaxAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.cabinMaxAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcabinMaxAmount1Null()
            Me(Me.tableView_SendTicket.cabinMaxAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IssurplusAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.surplusAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetsurplusAmount1Null()
            Me(Me.tableView_SendTicket.surplusAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IspresetAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.presetAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetpresetAmount1Null()
            Me(Me.tableView_SendTicket.presetAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsrealAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.realAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetrealAmount1Null()
            Me(Me.tableView_SendTicket.realAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsentryNumber1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.entryNumber1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetentryNumber1Null()
            Me(Me.tableView_SendTicket.entryNumber1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsgrossAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.grossAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetgrossAmount1Null()
            Me(Me.tableView_SendTicket.grossAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsnetAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.netAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetnetAmount1Null()
            Me(Me.tableView_SendTicket.netAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsaccumGrossBeforeAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.accumGrossBeforeAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetaccumGrossBeforeAmount1Null()
            Me(Me.tableView_SendTicket.accumGrossBeforeAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsaccumGrossAfterAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.accumGrossAfterAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetaccumGrossAfterAmount1Null()
            Me(Me.tableView_SendTicket.accumGrossAfterAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsaccumNetBeforeAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.accumNetBeforeAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetaccumNetBeforeAmount1Null()
            Me(Me.tableView_SendTicket.accumNetBeforeAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsaccumNetAfterAmount1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.accumNetAfterAmount1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetaccumNetAfterAmount1Null()
            Me(Me.tableView_SendTicket.accumNetAfterAmount1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IserrIndex1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.errIndex1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SeterrIndex1Null()
            Me(Me.tableView_SendTicket.errIndex1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Istemperature1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.temperature1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Settemperature1Null()
            Me(Me.tableView_SendTicket.temperature1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IslastTemperature1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.lastTemperature1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetlastTemperature1Null()
            Me(Me.tableView_SendTicket.lastTemperature1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isdensity1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.density1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setdensity1Null()
            Me(Me.tableView_SendTicket.density1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsintState1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.intState1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetintState1Null()
            Me(Me.tableView_SendTicket.intState1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbeginFillTime1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.beginFillTime1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbeginFillTime1Null()
            Me(Me.tableView_SendTicket.beginFillTime1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsendFillTime1Null() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.endFillTime1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetendFillTime1Null()
            Me(Me.tableView_SendTicket.endFillTime1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbayCodeNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.bayCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbayCodeNull()
            Me(Me.tableView_SendTicket.bayCodeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''行更改事件参数
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class View_SendTicketRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As View_SendTicketRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As View_SendTicketRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As View_SendTicketRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
