' Holds one table, AppReg, whose rows pair a string fRegValue with a composite key of fOwnerGID,
' fRegClass and fRegName, plus an fGID Guid, an fUpdator string and an fUpdateTime date. DSAppReg
' creates and owns the AppRegDataTable. Every path that builds or reloads the set ends by calling
' InitVars, so the cached tableAppReg field points at the table that is actually in Tables. The
' table caches its seven DataColumn objects in fields that AppRegRow's properties read and write
' through, so the table's own InitVars must run whenever its columns are rebuilt. Base row events
' are re-raised as typed events carrying an AppRegRowChangeEvent, and two shared schema providers
' describe the set and the table for XML serialization without adding an identical schema twice.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DSAppReg"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DSAppReg
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table named "AppReg" in Tables, reassigned by InitVars. It becomes
    ''' Nothing when no such table exists, because Tables("AppReg") then returns Nothing and the
    ''' CType passes it through.
    ''' </summary>
    Private tableAppReg As AppRegDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema. InitClass sets it again, and Clone copies it to the clone because
    ''' the base Clone does not know about this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so the set-level settings and the added table
        ' are applied as one initialization.
        Me.BeginInit
        Me.InitClass
        ' The handlers are attached only after InitClass has added the table. SchemaChanged reacts
        ' only to removals, so later removal of a table or relation re-syncs the cached field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The false argument tells the base constructor not to build the schema itself; the
        ' branches below do that.
        MyBase.New(info, context, false)
        ' Binary form: only the cached field is rebound. InitVars(false) skips re-caching the
        ' table's columns because AppRegDataTable's serialization constructor already calls its
        ' own InitVars. The early Return also skips GetSerializationData.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML form: the schema arrives as a string stored under the key "XmlSchema" in the
        ' serialization info.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is read into a scratch DataSet first, so the AppReg table
        ' can be recreated as the typed class and its rows come back as AppRegRow instead of plain
        ' DataRow. Otherwise the schema is read straight into this set.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no AppReg table, nothing is added and the InitVars call below
            ' leaves tableAppReg as Nothing.
            If (Not (ds.Tables("AppReg")) Is Nothing) Then
                ' The copy constructor copies only names and settings, not columns. The Merge
                ' below, with MissingSchemaAction.Add, then adds the scratch table's columns to
                ' this still-empty typed table.
                MyBase.Tables.Add(New AppRegDataTable(ds.Tables("AppReg")))
            End If
            ' The set-level settings are copied from the scratch set so this instance matches the
            ' serialized one before anything is merged into it.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges is false, so the incoming values are taken as they are.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' This must run after the Merge. The table's column fields are looked up by name, and
            ' before the merge those columns do not exist yet, so every field would be cached as
            ' Nothing.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is read only now, after the schema it belongs to has been built by one of the
        ' two branches.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property AppReg() As AppRegDataTable
        Get
            ' Returns Nothing once the AppReg table has been removed, or when a deserialized
            ' schema did not contain it.
            Return Me.tableAppReg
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
            ' Returns the base collection unchanged. Shadows is used only to attach the Hidden
            ' designer setting, so designers persist content through the typed AppReg property.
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
        ' Rebuilds the fixed schema the same way the public constructor does, but attaches no
        ' event handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The cast relies on the base Clone producing a DSAppReg. InitVars then rebinds the
        ' clone's cached fields to the tables the clone itself holds.
        Dim cln As DSAppReg = CType(MyBase.Clone,DSAppReg)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps Tables and Relations from being persisted on their own. The AppReg
        ' property, marked with Content visibility, carries the table instead.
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
        ' Reads the set back from XML. Reset first clears the current tables, so with
        ' IncludeSchema the typed table is rebuilt from scratch exactly as in the deserialization
        ' constructor.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml loads both the inline schema and the data into the scratch set, and Merge
            ' then moves the rows into the typed table.
            ds.ReadXml(reader)
            If (Not (ds.Tables("AppReg")) Is Nothing) Then
                MyBase.Tables.Add(New AppRegDataTable(ds.Tables("AppReg")))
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
            ' Without an inline schema, the XML is read into the existing structure and the cached
            ' fields are refreshed afterward.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and parsed back as an XmlSchema object, which
        ' GetTypedDataSetSchema and GetTypedTableSchema then compare byte by byte.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required because the writer leaves the position at the end; without it the
        ' reader would find nothing to read.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The default overload also re-caches the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' If a table named AppReg exists but is not an AppRegDataTable, this cast throws
        ' InvalidCastException. If no such table exists, the field becomes Nothing.
        Me.tableAppReg = CType(MyBase.Tables("AppReg"),AppRegDataTable)
        ' The null check stops a missing table from causing a NullReferenceException when columns
        ' are re-cached.
        If (initTable = true) Then
            If (Not (Me.tableAppReg) Is Nothing) Then
                Me.tableAppReg.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DSAppReg"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DSAppReg.xsd"
        ' With EnforceConstraints on, the composite key and the non-null and length rules set in
        ' AppRegDataTable.InitClass are checked as rows are added or edited.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' This is the only place the set creates its table. Every other path either rebuilds it
        ' from a schema or rebinds to it through InitVars.
        Me.tableAppReg = New AppRegDataTable()
        MyBase.Tables.Add(Me.tableAppReg)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeAppReg() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only Remove actions re-run InitVars, which sets tableAppReg to Nothing once AppReg is
        ' gone. Additions and refreshes leave the cached field as it is.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' Schema provider named in the class's XmlSchemaProviderAttribute. It returns a complex
        ' type containing one xs:any in the set's namespace, and adds the set's full schema to xs
        ' unless an identical one is already there.
        Dim ds As DSAppReg = New DSAppReg()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' dsSchema comes from a fresh instance, so it always reflects the fixed schema built by
        ' InitClass and never any instance's runtime changes.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Duplicate check: the schema is serialized into s1, and each schema already in xs under
        ' the same target namespace is serialized into s2. They are compared by length first, then
        ' byte by byte.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2 and moves its position back to zero, so each
                    ' candidate schema is written from the start and no bytes are left over from
                    ' the previous one.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' ReadByte advances both streams even on a mismatch. Example: for two
                        ' 1200-byte schemas differing at byte 500, the loop stops with s1.Position
                        ' at 501, not 1200, so no match is reported. When all bytes are equal it
                        ' stops at 1200 and the type is returned.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally closes both streams on every exit, including the early Return of a
                ' match.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace is absent from xs, or when no schema under it matched byte
        ' for byte.
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub AppRegRowChangeEventHandler(ByVal sender As Object, ByVal e As AppRegRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class AppRegDataTable
        Inherits Global.System.Data.TypedTableBase(Of AppRegRow)
        
        ''' <summary>
        ''' Each of the seven column fields is set by InitClass for a new table and by InitVars
        ''' after a clone, a merge or deserialization. The AppRegRow properties read them on every
        ''' access.
        ''' </summary>
        Private columnfGID As Global.System.Data.DataColumn
        
        Private columnfOwnerGID As Global.System.Data.DataColumn
        
        Private columnfRegClass As Global.System.Data.DataColumn
        
        Private columnfRegName As Global.System.Data.DataColumn
        
        Private columnfRegValue As Global.System.Data.DataColumn
        
        Private columnfUpdator As Global.System.Data.DataColumn
        
        Private columnfUpdateTime As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' A new table is named "AppReg" and gets all seven columns and its key from InitClass.
            MyBase.New
            Me.TableName = "AppReg"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only when they differ from the
            ' source's DataSet, so values the source inherited from its set stay inherited here.
            ' Locales are compared through their ToString names.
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
            ' The base constructor restores columns from the serialized data, and InitVars then
            ' caches them by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fGIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfGID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fOwnerGIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfOwnerGID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fRegClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfRegClass
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fRegNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfRegName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fRegValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfRegValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fUpdatorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfUpdator
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fUpdateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfUpdateTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, which includes rows marked deleted but not yet
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As AppRegRow
            Get
                ' Throws IndexOutOfRangeException for an index outside 0 to Count minus 1.
                Return CType(Me.Rows(index),AppRegRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised only from the OnRow overrides below, and only when at
        ''' least one handler is attached.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AppRegRowChanging As AppRegRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AppRegRowChanged As AppRegRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AppRegRowDeleting As AppRegRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AppRegRowDeleted As AppRegRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAppRegRow(ByVal row As AppRegRow)
            ' The row should come from NewAppRegRow on this table. A row that already belongs to
            ' another table is rejected by Rows.Add.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAppRegRow(ByVal fGID As System.Guid, ByVal fOwnerGID As System.Guid, ByVal fRegClass As String, ByVal fRegName As String, ByVal fRegValue As String, ByVal fUpdator As String, ByVal fUpdateTime As Date) As AppRegRow
            Dim rowAppRegRow As AppRegRow = CType(Me.NewRow,AppRegRow)
            ' The array order must match the column order fixed in InitClass, because ItemArray
            ' assigns values by position.
            Dim columnValuesArray() As Object = New Object() {fGID, fOwnerGID, fRegClass, fRegName, fRegValue, fUpdator, fUpdateTime}
            rowAppRegRow.ItemArray = columnValuesArray
            ' Rows.Add enforces the table's rules. A second row with the same fOwnerGID, fRegClass
            ' and fRegName throws ConstraintException, and a string over its MaxLength is
            ' rejected.
            Me.Rows.Add(rowAppRegRow)
            Return rowAppRegRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfOwnerGIDfRegClassfRegName(ByVal fOwnerGID As System.Guid, ByVal fRegClass As String, ByVal fRegName As String) As AppRegRow
            ' The array order must match the primary key (fOwnerGID, fRegClass, fRegName) set in
            ' InitClass. Returns Nothing when no row matches. String parts compare according to
            ' the table's CaseSensitive setting.
            Return CType(Me.Rows.Find(New Object() {fOwnerGID, fRegClass, fRegName}),AppRegRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AppRegDataTable = CType(MyBase.Clone,AppRegDataTable)
            ' InitVars re-caches the column objects found in the clone's own Columns, so the
            ' clone's rows do not read through this table's columns.
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Called by the base DataTable whenever it needs a new empty instance, such as in
            ' Clone, so the copy stays typed.
            Return New AppRegDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each column is looked up by name. A missing column leaves its field Nothing, and any
            ' AppRegRow property using that field would then fail.
            Me.columnfGID = MyBase.Columns("fGID")
            Me.columnfOwnerGID = MyBase.Columns("fOwnerGID")
            Me.columnfRegClass = MyBase.Columns("fRegClass")
            Me.columnfRegName = MyBase.Columns("fRegName")
            Me.columnfRegValue = MyBase.Columns("fRegValue")
            Me.columnfUpdator = MyBase.Columns("fUpdator")
            Me.columnfUpdateTime = MyBase.Columns("fUpdateTime")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The order of these Columns.Add calls defines the positional order used by
            ' AddAppRegRow's ItemArray.
            Me.columnfGID = New Global.System.Data.DataColumn("fGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGID)
            Me.columnfOwnerGID = New Global.System.Data.DataColumn("fOwnerGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfOwnerGID)
            Me.columnfRegClass = New Global.System.Data.DataColumn("fRegClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRegClass)
            Me.columnfRegName = New Global.System.Data.DataColumn("fRegName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRegName)
            Me.columnfRegValue = New Global.System.Data.DataColumn("fRegValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRegValue)
            Me.columnfUpdator = New Global.System.Data.DataColumn("fUpdator", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfUpdator)
            Me.columnfUpdateTime = New Global.System.Data.DataColumn("fUpdateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfUpdateTime)
            ' isPrimaryKey is true, so the constraint also becomes the table's PrimaryKey, which
            ' FindByfOwnerGIDfRegClassfRegName relies on. fGID itself is not made unique here.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfOwnerGID, Me.columnfRegClass, Me.columnfRegName}, true))
            ' Every column is non-null. A row added with an unset column throws
            ' NoNullAllowedException, which affects fGID, fOwnerGID and fUpdateTime because they
            ' have no defaults.
            Me.columnfGID.AllowDBNull = false
            Me.columnfOwnerGID.AllowDBNull = false
            Me.columnfRegClass.AllowDBNull = false
            ' The string limits are 50 characters for fRegClass, fRegName and fUpdator, and 200
            ' for fRegValue. Assigning a longer string throws ArgumentException.
            Me.columnfRegClass.MaxLength = 50
            Me.columnfRegName.AllowDBNull = false
            Me.columnfRegName.MaxLength = 50
            Me.columnfRegValue.AllowDBNull = false
            ' The empty-string default lets a row from NewAppRegRow satisfy fRegValue's non-null
            ' rule even if the value is never set.
            Me.columnfRegValue.DefaultValue = CType("",String)
            Me.columnfRegValue.MaxLength = 200
            Me.columnfUpdator.AllowDBNull = false
            Me.columnfUpdator.MaxLength = 50
            Me.columnfUpdateTime.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAppRegRow() As AppRegRow
            ' The returned row is detached until it is passed to AddAppRegRow or Rows.Add.
            Return CType(Me.NewRow,AppRegRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base calls this for every new row, so all rows in this table are AppRegRow. That
            ' is why the casts in Item and in the event overrides succeed.
            Return New AppRegRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AppRegRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, then the typed event. AppRegRowChangedEvent is the
            ' hidden delegate field Visual Basic creates for the event, and it is Nothing when no
            ' handler is attached.
            MyBase.OnRowChanged(e)
            If (Not (Me.AppRegRowChangedEvent) Is Nothing) Then
                ' e.Action is passed through unchanged, so handlers can tell an add, a change, a
                ' commit or a rollback apart.
                RaiseEvent AppRegRowChanged(Me, New AppRegRowChangeEvent(CType(e.Row,AppRegRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the change is applied, so an exception thrown by a handler stops the
            ' change.
            MyBase.OnRowChanging(e)
            If (Not (Me.AppRegRowChangingEvent) Is Nothing) Then
                RaiseEvent AppRegRowChanging(Me, New AppRegRowChangeEvent(CType(e.Row,AppRegRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' By the time this runs the row is in the Deleted state, and reading its current
            ' values through the typed properties throws.
            MyBase.OnRowDeleted(e)
            If (Not (Me.AppRegRowDeletedEvent) Is Nothing) Then
                RaiseEvent AppRegRowDeleted(Me, New AppRegRowChangeEvent(CType(e.Row,AppRegRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.AppRegRowDeletingEvent) Is Nothing) Then
                RaiseEvent AppRegRowDeleting(Me, New AppRegRowChangeEvent(CType(e.Row,AppRegRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAppRegRow(ByVal row As AppRegRow)
            ' Rows.Remove takes the row out of the table at once, unlike DataRow.Delete, which
            ' only marks it for deletion.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DSAppReg = New DSAppReg()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle represents an unbounded maxOccurs.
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
            attribute2.FixedValue = "AppRegDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Uses the same byte-for-byte duplicate check as GetTypedDataSetSchema, so an
            ' identical set schema is added to xs only once even if both providers run.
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
                        ' As in the set-level provider, SetLength(0) above makes each candidate
                        ' overwrite s2 from position zero.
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
    Public Class AppRegRow
        Inherits Global.System.Data.DataRow
        
        Private tableAppReg As AppRegDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is the table that created the builder. Because only NewRowFromBuilder
            ' constructs this class, the cast always finds an AppRegDataTable.
            Me.tableAppReg = CType(Me.Table,AppRegDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGID() As System.Guid
            Get
                ' Reads through the cached column. On a new row where fGID was never set, the
                ' stored value is DBNull and this CType throws InvalidCastException.
                Return CType(Me(Me.tableAppReg.fGIDColumn),Global.System.Guid)
            End Get
            Set
                ' Assigning through the indexer applies the column's rules and, once the row is in
                ' the table, the key and non-null checks.
                Me(Me.tableAppReg.fGIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fOwnerGID() As System.Guid
            Get
                Return CType(Me(Me.tableAppReg.fOwnerGIDColumn),Global.System.Guid)
            End Get
            Set
                ' fOwnerGID is part of the primary key, so setting it to a value another row
                ' already pairs with the same fRegClass and fRegName throws ConstraintException.
                Me(Me.tableAppReg.fOwnerGIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fRegClass() As String
            Get
                ' Like fGID, this throws InvalidCastException while the column still holds DBNull.
                Return CType(Me(Me.tableAppReg.fRegClassColumn),String)
            End Get
            Set
                ' Part of the primary key; values over 50 characters are rejected.
                Me(Me.tableAppReg.fRegClassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fRegName() As String
            Get
                Return CType(Me(Me.tableAppReg.fRegNameColumn),String)
            End Get
            Set
                Me(Me.tableAppReg.fRegNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fRegValue() As String
            Get
                ' Unlike the other getters, this one works on a fresh row because the column
                ' defaults to an empty string.
                Return CType(Me(Me.tableAppReg.fRegValueColumn),String)
            End Get
            Set
                ' Limited to 200 characters by InitClass.
                Me(Me.tableAppReg.fRegValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUpdator() As String
            Get
                ' Throws InvalidCastException while the column still holds DBNull.
                Return CType(Me(Me.tableAppReg.fUpdatorColumn),String)
            End Get
            Set
                Me(Me.tableAppReg.fUpdatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUpdateTime() As Date
            Get
                ' Throws InvalidCastException if fUpdateTime was never set.
                Return CType(Me(Me.tableAppReg.fUpdateTimeColumn),Date)
            End Get
            Set
                Me(Me.tableAppReg.fUpdateTimeColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class AppRegRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are set once in the constructor and exposed only through read-only
        ''' properties.
        ''' </summary>
        Private eventRow As AppRegRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As AppRegRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The row is stored as passed. For deleted events it is in the Deleted state, so
            ' reading its typed properties in a handler throws.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As AppRegRow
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
