Option Strict Off
Option Explicit On

Partial Public Class DsDataTankTask
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_TankTaskGroupTotalDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankTaskGroupTotalRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddView_TankTaskGroupTotalRow(ByVal row As View_TankTaskGroupTotalRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddView_TankTaskGroupTotalRow(ByVal fTankName As String, ByVal fTaskType As Integer, ByVal fBeginTime As Date, ByVal fLevel As Single, ByVal fWaterLevel As Single, ByVal fTemperature As Single, ByVal fRefDensity As Single, ByVal fTGSV As Single, ByVal fMassInAir As Single, ByVal oilIn As Double, ByVal zhuanRu As Double, ByVal oilOut As Double, ByVal zhuanChu As Double, ByVal fWaste As Double, ByVal fProductName As String, ByVal fTankGID As System.Guid) As View_TankTaskGroupTotalRow
            Dim rowView_TankTaskGroupTotalRow As View_TankTaskGroupTotalRow = CType(Me.NewRow,View_TankTaskGroupTotalRow)
            Dim columnValuesArray() As Object = New Object() {fTankName, fTaskType, fBeginTime, fLevel, fWaterLevel, fTemperature, fRefDensity, fTGSV, fMassInAir, oilIn, zhuanRu, oilOut, zhuanChu, fWaste, fProductName, fTankGID}
            rowView_TankTaskGroupTotalRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowView_TankTaskGroupTotalRow)
            Return rowView_TankTaskGroupTotalRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As View_TankTaskGroupTotalDataTable = CType(MyBase.Clone,View_TankTaskGroupTotalDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New View_TankTaskGroupTotalDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnfTankName = MyBase.Columns("fTankName")
            Me.columnfTaskType = MyBase.Columns("fTaskType")
            Me.columnfBeginTime = MyBase.Columns("fBeginTime")
            Me.columnfLevel = MyBase.Columns("fLevel")
            Me.columnfWaterLevel = MyBase.Columns("fWaterLevel")
            Me.columnfTemperature = MyBase.Columns("fTemperature")
            Me.columnfRefDensity = MyBase.Columns("fRefDensity")
            Me.columnfTGSV = MyBase.Columns("fTGSV")
            Me.columnfMassInAir = MyBase.Columns("fMassInAir")
            Me.columnoilIn = MyBase.Columns("oilIn")
            Me.columnzhuanRu = MyBase.Columns("zhuanRu")
            Me.columnoilOut = MyBase.Columns("oilOut")
            Me.columnzhuanChu = MyBase.Columns("zhuanChu")
            Me.columnfWaste = MyBase.Columns("fWaste")
            Me.columnfProductName = MyBase.Columns("fProductName")
            Me.columnfTankGID = MyBase.Columns("fTankGID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfTankName = New Global.System.Data.DataColumn("fTankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankName)
            Me.columnfTaskType = New Global.System.Data.DataColumn("fTaskType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTaskType)
            Me.columnfBeginTime = New Global.System.Data.DataColumn("fBeginTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBeginTime)
            Me.columnfLevel = New Global.System.Data.DataColumn("fLevel", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfLevel)
            Me.columnfWaterLevel = New Global.System.Data.DataColumn("fWaterLevel", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaterLevel)
            Me.columnfTemperature = New Global.System.Data.DataColumn("fTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTemperature)
            Me.columnfRefDensity = New Global.System.Data.DataColumn("fRefDensity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRefDensity)
            Me.columnfTGSV = New Global.System.Data.DataColumn("fTGSV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTGSV)
            Me.columnfMassInAir = New Global.System.Data.DataColumn("fMassInAir", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMassInAir)
            Me.columnoilIn = New Global.System.Data.DataColumn("oilIn", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoilIn)
            Me.columnzhuanRu = New Global.System.Data.DataColumn("zhuanRu", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzhuanRu)
            Me.columnoilOut = New Global.System.Data.DataColumn("oilOut", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoilOut)
            Me.columnzhuanChu = New Global.System.Data.DataColumn("zhuanChu", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzhuanChu)
            Me.columnfWaste = New Global.System.Data.DataColumn("fWaste", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaste)
            Me.columnfProductName = New Global.System.Data.DataColumn("fProductName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfProductName)
            Me.columnfTankGID = New Global.System.Data.DataColumn("fTankGID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankGID)
            Me.columnfTankName.AllowDBNull = false
            Me.columnfTankName.MaxLength = 50
            Me.columnfTaskType.AllowDBNull = false
            Me.columnfBeginTime.AllowDBNull = false
            Me.columnfLevel.AllowDBNull = false
            Me.columnfWaterLevel.AllowDBNull = false
            Me.columnfTemperature.AllowDBNull = false
            Me.columnfRefDensity.AllowDBNull = false
            Me.columnfTGSV.AllowDBNull = false
            Me.columnfMassInAir.AllowDBNull = false
            Me.columnoilIn.ReadOnly = true
            Me.columnzhuanRu.ReadOnly = true
            Me.columnoilOut.ReadOnly = true
            Me.columnzhuanChu.ReadOnly = true
            Me.columnfWaste.AllowDBNull = false
            Me.columnfProductName.AllowDBNull = false
            Me.columnfProductName.MaxLength = 50
            Me.columnfTankGID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewView_TankTaskGroupTotalRow() As View_TankTaskGroupTotalRow
            Return CType(Me.NewRow,View_TankTaskGroupTotalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New View_TankTaskGroupTotalRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(View_TankTaskGroupTotalRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.View_TankTaskGroupTotalRowChangedEvent) Is Nothing) Then
                RaiseEvent View_TankTaskGroupTotalRowChanged(Me, New View_TankTaskGroupTotalRowChangeEvent(CType(e.Row,View_TankTaskGroupTotalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.View_TankTaskGroupTotalRowChangingEvent) Is Nothing) Then
                RaiseEvent View_TankTaskGroupTotalRowChanging(Me, New View_TankTaskGroupTotalRowChangeEvent(CType(e.Row,View_TankTaskGroupTotalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.View_TankTaskGroupTotalRowDeletedEvent) Is Nothing) Then
                RaiseEvent View_TankTaskGroupTotalRowDeleted(Me, New View_TankTaskGroupTotalRowChangeEvent(CType(e.Row,View_TankTaskGroupTotalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.View_TankTaskGroupTotalRowDeletingEvent) Is Nothing) Then
                RaiseEvent View_TankTaskGroupTotalRowDeleting(Me, New View_TankTaskGroupTotalRowChangeEvent(CType(e.Row,View_TankTaskGroupTotalRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveView_TankTaskGroupTotalRow(ByVal row As View_TankTaskGroupTotalRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DsDataTankTask = New DsDataTankTask()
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
            attribute2.FixedValue = "View_TankTaskGroupTotalDataTable"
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
    Public Class Base_Tank_GroupRow
        Inherits Global.System.Data.DataRow
        
        Private tableBase_Tank_Group As Base_Tank_GroupDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBase_Tank_Group = CType(Me.Table,Base_Tank_GroupDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGID() As System.Guid
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fGIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fGIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGroupName() As String
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fGroupNameColumn),String)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fGroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fCreator() As String
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fCreatorColumn),String)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fCreatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fCreateTime() As Date
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fCreateTimeColumn),Date)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fCreateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUpdator() As String
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fUpdatorColumn),String)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fUpdatorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUpdateTime() As Date
            Get
                Return CType(Me(Me.tableBase_Tank_Group.fUpdateTimeColumn),Date)
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fUpdateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableBase_Tank_Group.fStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""Base_Tank_Group""中列""fStamp""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableBase_Tank_Group.fStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsfStampNull() As Boolean
            Return Me.IsNull(Me.tableBase_Tank_Group.fStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetfStampNull()
            Me(Me.tableBase_Tank_Group.fStampColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class View_TankDataRow
        Inherits Global.System.Data.DataRow
        
        Private tableView_TankData As View_TankDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableView_TankData = CType(Me.Table,View_TankDataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fTankGID() As System.Guid
            Get
                Return CType(Me(Me.tableView_TankData.fTankGIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableView_TankData.fTankGIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGroup() As String
            Get
                Return CType(Me(Me.tableView_TankData.fGroupColumn),String)
            End Get
            Set
                Me(Me.tableView_TankData.fGroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TankName() As String
            Get
                Return CType(Me(Me.tableView_TankData.TankNameColumn),String)
            End Get
            Set
                Me(Me.tableView_TankData.TankNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductName() As String
            Get
                Return CType(Me(Me.tableView_TankData.ProductNameColumn),String)
            End Get
            Set
                Me(Me.tableView_TankData.ProductNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalTime() As Date
            Get
                Return CType(Me(Me.tableView_TankData.LocalTimeColumn),Date)
            End Get
            Set
                Me(Me.tableView_TankData.LocalTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Level() As Double
            Get
                Return CType(Me(Me.tableView_TankData.LevelColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.LevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LevelStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.LevelStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""LevelStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.LevelStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DisplacerLevel() As Double
            Get
                Return CType(Me(Me.tableView_TankData.DisplacerLevelColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.DisplacerLevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WaterLevel() As Double
            Get
                Return CType(Me(Me.tableView_TankData.WaterLevelColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.WaterLevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WaterStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.WaterStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""WaterStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.WaterStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Temperature() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TemperatureColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TemperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TempStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.TempStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""TempStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.TempStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GasAverageTemp() As Double
            Get
                Return CType(Me(Me.tableView_TankData.GasAverageTempColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.GasAverageTempColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
