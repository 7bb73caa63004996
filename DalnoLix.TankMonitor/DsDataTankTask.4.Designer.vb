Option Strict Off
Option Explicit On

Partial Public Class DsDataTankTask
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_TankTaskDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankTaskRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfGID = New Global.System.Data.DataColumn("fGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGID)
            Me.columnfTankName = New Global.System.Data.DataColumn("fTankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankName)
            Me.columnfTaskType = New Global.System.Data.DataColumn("fTaskType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTaskType)
            Me.columnfBeginTime = New Global.System.Data.DataColumn("fBeginTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBeginTime)
            Me.columnfAutoBegin = New Global.System.Data.DataColumn("fAutoBegin", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAutoBegin)
            Me.columnfEndTime = New Global.System.Data.DataColumn("fEndTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEndTime)
            Me.columnfAutoEnd = New Global.System.Data.DataColumn("fAutoEnd", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAutoEnd)
            Me.columnfTaskPassword = New Global.System.Data.DataColumn("fTaskPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTaskPassword)
            Me.columnfEndFlag = New Global.System.Data.DataColumn("fEndFlag", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEndFlag)
            Me.columnfBeginOperator = New Global.System.Data.DataColumn("fBeginOperator", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBeginOperator)
            Me.columnfEndOperator = New Global.System.Data.DataColumn("fEndOperator", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEndOperator)
            Me.columnfBeginSubGID = New Global.System.Data.DataColumn("fBeginSubGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfBeginSubGID)
            Me.columnfEndSubGID = New Global.System.Data.DataColumn("fEndSubGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfEndSubGID)
            Me.columnfProductName = New Global.System.Data.DataColumn("fProductName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfProductName)
            Me.columnfWaste = New Global.System.Data.DataColumn("fWaste", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaste)
            Me.columnfLevelChange = New Global.System.Data.DataColumn("fLevelChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfLevelChange)
            Me.columnfProductTemChange = New Global.System.Data.DataColumn("fProductTemChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfProductTemChange)
            Me.columnfproductDensityChange = New Global.System.Data.DataColumn("fproductDensityChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfproductDensityChange)
            Me.columnfGOVChange = New Global.System.Data.DataColumn("fGOVChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGOVChange)
            Me.columnfGSVChange = New Global.System.Data.DataColumn("fGSVChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGSVChange)
            Me.columnfNSVChange = New Global.System.Data.DataColumn("fNSVChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfNSVChange)
            Me.columnfTGSVChange = New Global.System.Data.DataColumn("fTGSVChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTGSVChange)
            Me.columnfMassInAirChange = New Global.System.Data.DataColumn("fMassInAirChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMassInAirChange)
            Me.columnfTotalMassChange = New Global.System.Data.DataColumn("fTotalMassChange", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTotalMassChange)
            Me.columnfAutoTask = New Global.System.Data.DataColumn("fAutoTask", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAutoTask)
            Me.columnfRemark = New Global.System.Data.DataColumn("fRemark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRemark)
            Me.columnfMassInAir = New Global.System.Data.DataColumn("fMassInAir", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMassInAir)
            Me.columnfTGSV = New Global.System.Data.DataColumn("fTGSV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTGSV)
            Me.columnfLevel = New Global.System.Data.DataColumn("fLevel", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfLevel)
            Me.columnfWaterLevel = New Global.System.Data.DataColumn("fWaterLevel", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaterLevel)
            Me.columnfTemperature = New Global.System.Data.DataColumn("fTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTemperature)
            Me.columnfGasAverageTemp = New Global.System.Data.DataColumn("fGasAverageTemp", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGasAverageTemp)
            Me.columnfProductAverageTemp = New Global.System.Data.DataColumn("fProductAverageTemp", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfProductAverageTemp)
            Me.columnfTC = New Global.System.Data.DataColumn("fTC", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTC)
            Me.columnfTambient = New Global.System.Data.DataColumn("fTambient", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTambient)
            Me.columnfCTSh = New Global.System.Data.DataColumn("fCTSh", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfCTSh)
            Me.columnfTrefShell = New Global.System.Data.DataColumn("fTrefShell", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTrefShell)
            Me.columnfVapourTemp = New Global.System.Data.DataColumn("fVapourTemp", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVapourTemp)
            Me.columnfObsTemperature = New Global.System.Data.DataColumn("fObsTemperature", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfObsTemperature)
            Me.columnfTref = New Global.System.Data.DataColumn("fTref", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTref)
            Me.columnfObsDensity = New Global.System.Data.DataColumn("fObsDensity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfObsDensity)
            Me.columnfRefDensity = New Global.System.Data.DataColumn("fRefDensity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfRefDensity)
            Me.columnfCurrentDensity = New Global.System.Data.DataColumn("fCurrentDensity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfCurrentDensity)
            Me.columnfHIMSDensity = New Global.System.Data.DataColumn("fHIMSDensity", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHIMSDensity)
            Me.columnfVCF = New Global.System.Data.DataColumn("fVCF", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVCF)
            Me.columnfAvaiableRoom = New Global.System.Data.DataColumn("fAvaiableRoom", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAvaiableRoom)
            Me.columnfAvaiableProduct = New Global.System.Data.DataColumn("fAvaiableProduct", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAvaiableProduct)
            Me.columnfGTOV = New Global.System.Data.DataColumn("fGTOV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGTOV)
            Me.columnfTOV = New Global.System.Data.DataColumn("fTOV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTOV)
            Me.columnfGOV = New Global.System.Data.DataColumn("fGOV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGOV)
            Me.columnfGSV = New Global.System.Data.DataColumn("fGSV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGSV)
            Me.columnfNSV = New Global.System.Data.DataColumn("fNSV", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfNSV)
            Me.columnfMandatoryMass = New Global.System.Data.DataColumn("fMandatoryMass", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMandatoryMass)
            Me.columnfTotalMass = New Global.System.Data.DataColumn("fTotalMass", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTotalMass)
            Me.columnfMassCorrection = New Global.System.Data.DataColumn("fMassCorrection", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfMassCorrection)
            Me.columnfWaterVolume = New Global.System.Data.DataColumn("fWaterVolume", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaterVolume)
            Me.columnfHYCorrectionVol = New Global.System.Data.DataColumn("fHYCorrectionVol", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfHYCorrectionVol)
            Me.columnfFlow = New Global.System.Data.DataColumn("fFlow", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFlow)
            Me.columnfVapourPres = New Global.System.Data.DataColumn("fVapourPres", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVapourPres)
            Me.columnfTankGID = New Global.System.Data.DataColumn("fTankGID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankGID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfGID}, true))
            Me.columnfGID.AllowDBNull = false
            Me.columnfGID.Unique = true
            Me.columnfTankName.AllowDBNull = false
            Me.columnfTankName.MaxLength = 50
            Me.columnfTaskType.AllowDBNull = false
            Me.columnfBeginTime.AllowDBNull = false
            Me.columnfAutoBegin.AllowDBNull = false
            Me.columnfAutoEnd.AllowDBNull = false
            Me.columnfTaskPassword.MaxLength = 50
            Me.columnfEndFlag.AllowDBNull = false
            Me.columnfBeginOperator.AllowDBNull = false
            Me.columnfBeginOperator.MaxLength = 50
            Me.columnfEndOperator.AllowDBNull = false
            Me.columnfEndOperator.MaxLength = 50
            Me.columnfBeginSubGID.AllowDBNull = false
            Me.columnfEndSubGID.AllowDBNull = false
            Me.columnfProductName.AllowDBNull = false
            Me.columnfProductName.MaxLength = 50
            Me.columnfWaste.AllowDBNull = false
            Me.columnfLevelChange.AllowDBNull = false
            Me.columnfProductTemChange.AllowDBNull = false
            Me.columnfproductDensityChange.AllowDBNull = false
            Me.columnfGOVChange.AllowDBNull = false
            Me.columnfGSVChange.AllowDBNull = false
            Me.columnfNSVChange.AllowDBNull = false
            Me.columnfTGSVChange.AllowDBNull = false
            Me.columnfMassInAirChange.AllowDBNull = false
            Me.columnfTotalMassChange.AllowDBNull = false
            Me.columnfAutoTask.AllowDBNull = false
            Me.columnfRemark.AllowDBNull = false
            Me.columnfRemark.MaxLength = 250
            Me.columnfMassInAir.AllowDBNull = false
            Me.columnfTGSV.AllowDBNull = false
            Me.columnfLevel.AllowDBNull = false
            Me.columnfWaterLevel.AllowDBNull = false
            Me.columnfTemperature.AllowDBNull = false
            Me.columnfGasAverageTemp.AllowDBNull = false
            Me.columnfProductAverageTemp.AllowDBNull = false
            Me.columnfTC.AllowDBNull = false
            Me.columnfTambient.AllowDBNull = false
            Me.columnfCTSh.AllowDBNull = false
            Me.columnfTrefShell.AllowDBNull = false
            Me.columnfVapourTemp.AllowDBNull = false
            Me.columnfObsTemperature.AllowDBNull = false
            Me.columnfTref.AllowDBNull = false
            Me.columnfObsDensity.AllowDBNull = false
            Me.columnfRefDensity.AllowDBNull = false
            Me.columnfCurrentDensity.AllowDBNull = false
            Me.columnfHIMSDensity.AllowDBNull = false
            Me.columnfVCF.AllowDBNull = false
            Me.columnfAvaiableRoom.AllowDBNull = false
            Me.columnfAvaiableProduct.AllowDBNull = false
            Me.columnfGTOV.AllowDBNull = false
            Me.columnfTOV.AllowDBNull = false
            Me.columnfGOV.AllowDBNull = false
            Me.columnfGSV.AllowDBNull = false
            Me.columnfNSV.AllowDBNull = false
            Me.columnfMandatoryMass.AllowDBNull = false
            Me.columnfTotalMass.AllowDBNull = false
            Me.columnfMassCorrection.AllowDBNull = false
            Me.columnfWaterVolume.AllowDBNull = false
            Me.columnfHYCorrectionVol.AllowDBNull = false
            Me.columnfFlow.AllowDBNull = false
            Me.columnfTankGID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewView_TankTaskRow() As View_TankTaskRow
            Return CType(Me.NewRow,View_TankTaskRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New View_TankTaskRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(View_TankTaskRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent View_TankTaskRowChanged(Me, New View_TankTaskRowChangeEvent(CType(e.Row,View_TankTaskRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent View_TankTaskRowChanging(Me, New View_TankTaskRowChangeEvent(CType(e.Row,View_TankTaskRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent View_TankTaskRowDeleted(Me, New View_TankTaskRowChangeEvent(CType(e.Row,View_TankTaskRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent View_TankTaskRowDeleting(Me, New View_TankTaskRowChangeEvent(CType(e.Row,View_TankTaskRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveView_TankTaskRow(ByVal row As View_TankTaskRow)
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
            attribute2.FixedValue = "View_TankTaskDataTable"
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
    Partial Public Class View_TankTaskGroupTotalDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankTaskGroupTotalRow)
        
        Private columnfTankName As Global.System.Data.DataColumn
        
        Private columnfTaskType As Global.System.Data.DataColumn
        
        Private columnfBeginTime As Global.System.Data.DataColumn
        
        Private columnfLevel As Global.System.Data.DataColumn
        
        Private columnfWaterLevel As Global.System.Data.DataColumn
        
        Private columnfTemperature As Global.System.Data.DataColumn
        
        Private columnfRefDensity As Global.System.Data.DataColumn
        
        Private columnfTGSV As Global.System.Data.DataColumn
        
        Private columnfMassInAir As Global.System.Data.DataColumn
        
        Private columnoilIn As Global.System.Data.DataColumn
        
        Private columnzhuanRu As Global.System.Data.DataColumn
        
        Private columnoilOut As Global.System.Data.DataColumn
        
        Private columnzhuanChu As Global.System.Data.DataColumn
        
        Private columnfWaste As Global.System.Data.DataColumn
        
        Private columnfProductName As Global.System.Data.DataColumn
        
        Private columnfTankGID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "View_TankTaskGroupTotal"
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
        Public ReadOnly Property fTankNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTankName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTaskTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTaskType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fBeginTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfBeginTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fLevelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfLevel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fWaterLevelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfWaterLevel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTemperatureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTemperature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fRefDensityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfRefDensity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTGSVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTGSV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fMassInAirColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfMassInAir
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property oilInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoilIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property zhuanRuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzhuanRu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property oilOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoilOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property zhuanChuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzhuanChu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fWasteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfWaste
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fProductNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfProductName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTankGIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTankGID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As View_TankTaskGroupTotalRow
            Get
                Return CType(Me.Rows(index),View_TankTaskGroupTotalRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskGroupTotalRowChanging As View_TankTaskGroupTotalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskGroupTotalRowChanged As View_TankTaskGroupTotalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskGroupTotalRowDeleting As View_TankTaskGroupTotalRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskGroupTotalRowDeleted As View_TankTaskGroupTotalRowChangeEventHandler
        
    End Class
    
End Class
