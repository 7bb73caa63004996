Option Strict Off
Option Explicit On

Partial Public Class DsDataTankTask
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_TankDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankDataRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnfTankGID = New Global.System.Data.DataColumn("fTankGID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankGID)
            Me.columnfGroup = New Global.System.Data.DataColumn("fGroup", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGroup)
            Me.columnTankName = New Global.System.Data.DataColumn("TankName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTankName)
            Me.columnProductName = New Global.System.Data.DataColumn("ProductName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductName)
            Me.columnLocalTime = New Global.System.Data.DataColumn("LocalTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocalTime)
            Me.columnLevel = New Global.System.Data.DataColumn("Level", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevel)
            Me.columnLevelStatus = New Global.System.Data.DataColumn("LevelStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLevelStatus)
            Me.columnDisplacerLevel = New Global.System.Data.DataColumn("DisplacerLevel", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplacerLevel)
            Me.columnWaterLevel = New Global.System.Data.DataColumn("WaterLevel", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaterLevel)
            Me.columnWaterStatus = New Global.System.Data.DataColumn("WaterStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaterStatus)
            Me.columnTemperature = New Global.System.Data.DataColumn("Temperature", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTemperature)
            Me.columnTempStatus = New Global.System.Data.DataColumn("TempStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempStatus)
            Me.columnGasAverageTemp = New Global.System.Data.DataColumn("GasAverageTemp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGasAverageTemp)
            Me.columnProductAverageTemp = New Global.System.Data.DataColumn("ProductAverageTemp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProductAverageTemp)
            Me.columnTC = New Global.System.Data.DataColumn("TC", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTC)
            Me.columnTambient = New Global.System.Data.DataColumn("Tambient", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTambient)
            Me.columnCTSh = New Global.System.Data.DataColumn("CTSh", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCTSh)
            Me.columnTrefShell = New Global.System.Data.DataColumn("TrefShell", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrefShell)
            Me.columnVapourTemp = New Global.System.Data.DataColumn("VapourTemp", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVapourTemp)
            Me.columnVapourTempStatus = New Global.System.Data.DataColumn("VapourTempStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVapourTempStatus)
            Me.columnObsTemperature = New Global.System.Data.DataColumn("ObsTemperature", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObsTemperature)
            Me.columnTref = New Global.System.Data.DataColumn("Tref", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTref)
            Me.columnObsDensity = New Global.System.Data.DataColumn("ObsDensity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObsDensity)
            Me.columnObsDensityStatus = New Global.System.Data.DataColumn("ObsDensityStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObsDensityStatus)
            Me.columnRefDensity = New Global.System.Data.DataColumn("RefDensity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefDensity)
            Me.columnRefDensityStatus = New Global.System.Data.DataColumn("RefDensityStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefDensityStatus)
            Me.columnCurrentDensity = New Global.System.Data.DataColumn("CurrentDensity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrentDensity)
            Me.columnHIMSDensity = New Global.System.Data.DataColumn("HIMSDensity", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHIMSDensity)
            Me.columnVCF = New Global.System.Data.DataColumn("VCF", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVCF)
            Me.columnAvaiableRoom = New Global.System.Data.DataColumn("AvaiableRoom", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvaiableRoom)
            Me.columnGTOV = New Global.System.Data.DataColumn("GTOV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGTOV)
            Me.columnTOV = New Global.System.Data.DataColumn("TOV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOV)
            Me.columnTOVStatus = New Global.System.Data.DataColumn("TOVStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOVStatus)
            Me.columnGOV = New Global.System.Data.DataColumn("GOV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGOV)
            Me.columnGSV = New Global.System.Data.DataColumn("GSV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGSV)
            Me.columnGSVStatus = New Global.System.Data.DataColumn("GSVStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGSVStatus)
            Me.columnGOVStatus = New Global.System.Data.DataColumn("GOVStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGOVStatus)
            Me.columnNSV = New Global.System.Data.DataColumn("NSV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNSV)
            Me.columnNSVStatus = New Global.System.Data.DataColumn("NSVStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNSVStatus)
            Me.columnTGSV = New Global.System.Data.DataColumn("TGSV", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTGSV)
            Me.columnTGSVStatus = New Global.System.Data.DataColumn("TGSVStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTGSVStatus)
            Me.columnMassInAir = New Global.System.Data.DataColumn("MassInAir", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMassInAir)
            Me.columnMandatoryMass = New Global.System.Data.DataColumn("MandatoryMass", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMandatoryMass)
            Me.columnMassInAirStatus = New Global.System.Data.DataColumn("MassInAirStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMassInAirStatus)
            Me.columnTotalMassStatus = New Global.System.Data.DataColumn("TotalMassStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalMassStatus)
            Me.columnTotalMass = New Global.System.Data.DataColumn("TotalMass", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalMass)
            Me.columnWaterVolume = New Global.System.Data.DataColumn("WaterVolume", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWaterVolume)
            Me.columnMassCorrection = New Global.System.Data.DataColumn("MassCorrection", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMassCorrection)
            Me.columnHYCorrectionVol = New Global.System.Data.DataColumn("HYCorrectionVol", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHYCorrectionVol)
            Me.columnFlow = New Global.System.Data.DataColumn("Flow", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlow)
            Me.columnTimeToFillEmpty = New Global.System.Data.DataColumn("TimeToFillEmpty", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeToFillEmpty)
            Me.columnTrensStatus = New Global.System.Data.DataColumn("TrensStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrensStatus)
            Me.columnfVapourPres = New Global.System.Data.DataColumn("fVapourPres", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVapourPres)
            Me.columnfVapourPresStatus = New Global.System.Data.DataColumn("fVapourPresStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVapourPresStatus)
            Me.columnfGaugeAddress = New Global.System.Data.DataColumn("fGaugeAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGaugeAddress)
            Me.columnfProductIndex = New Global.System.Data.DataColumn("fProductIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfProductIndex)
            Me.columnfAvaiableProduct = New Global.System.Data.DataColumn("fAvaiableProduct", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAvaiableProduct)
            Me.columnfVapourToLiquidVolumn = New Global.System.Data.DataColumn("fVapourToLiquidVolumn", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVapourToLiquidVolumn)
            Me.columnfVCF = New Global.System.Data.DataColumn("fVCF", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfVCF)
            Me.columnfDCF = New Global.System.Data.DataColumn("fDCF", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfDCF)
            Me.columnfAutoConversion = New Global.System.Data.DataColumn("fAutoConversion", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAutoConversion)
            Me.columnfFlowFitfulCoefficient = New Global.System.Data.DataColumn("fFlowFitfulCoefficient", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfFlowFitfulCoefficient)
            Me.columnfUseRefDensityRefHand = New Global.System.Data.DataColumn("fUseRefDensityRefHand", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfUseRefDensityRefHand)
            Me.columnfWaterLevelHand = New Global.System.Data.DataColumn("fWaterLevelHand", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWaterLevelHand)
            Me.columnfUseProductTemHand = New Global.System.Data.DataColumn("fUseProductTemHand", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfUseProductTemHand)
            Me.columnfUseLevelHand = New Global.System.Data.DataColumn("fUseLevelHand", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfUseLevelHand)
            Me.columnfTankFettle = New Global.System.Data.DataColumn("fTankFettle", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfTankFettle)
            Me.columnfStatus = New Global.System.Data.DataColumn("fStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfStatus)
            Me.columnfWarehouse = New Global.System.Data.DataColumn("fWarehouse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfWarehouse)
            Me.columnfGaugeStatus = New Global.System.Data.DataColumn("fGaugeStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfGaugeStatus)
            Me.columnfAlertStatus = New Global.System.Data.DataColumn("fAlertStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfAlertStatus)
            Me.columnfDisconnection = New Global.System.Data.DataColumn("fDisconnection", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfDisconnection)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnfTankGID}, true))
            Me.columnfTankGID.AllowDBNull = false
            Me.columnfTankGID.Unique = true
            Me.columnfGroup.AllowDBNull = false
            Me.columnfGroup.MaxLength = 150
            Me.columnTankName.AllowDBNull = false
            Me.columnTankName.MaxLength = 50
            Me.columnProductName.AllowDBNull = false
            Me.columnProductName.MaxLength = 50
            Me.columnLocalTime.AllowDBNull = false
            Me.columnLevel.AllowDBNull = false
            Me.columnLevelStatus.MaxLength = 50
            Me.columnDisplacerLevel.AllowDBNull = false
            Me.columnWaterLevel.AllowDBNull = false
            Me.columnWaterStatus.MaxLength = 50
            Me.columnTemperature.AllowDBNull = false
            Me.columnTempStatus.MaxLength = 50
            Me.columnGasAverageTemp.AllowDBNull = false
            Me.columnProductAverageTemp.AllowDBNull = false
            Me.columnTC.AllowDBNull = false
            Me.columnTambient.AllowDBNull = false
            Me.columnCTSh.AllowDBNull = false
            Me.columnTrefShell.AllowDBNull = false
            Me.columnVapourTemp.AllowDBNull = false
            Me.columnVapourTempStatus.MaxLength = 50
            Me.columnObsTemperature.AllowDBNull = false
            Me.columnTref.AllowDBNull = false
            Me.columnObsDensity.AllowDBNull = false
            Me.columnObsDensityStatus.MaxLength = 50
            Me.columnRefDensity.AllowDBNull = false
            Me.columnRefDensityStatus.MaxLength = 50
            Me.columnCurrentDensity.AllowDBNull = false
            Me.columnHIMSDensity.AllowDBNull = false
            Me.columnVCF.AllowDBNull = false
            Me.columnAvaiableRoom.AllowDBNull = false
            Me.columnGTOV.AllowDBNull = false
            Me.columnTOV.AllowDBNull = false
            Me.columnTOVStatus.MaxLength = 50
            Me.columnGOV.AllowDBNull = false
            Me.columnGSV.AllowDBNull = false
            Me.columnGSVStatus.MaxLength = 50
            Me.columnGOVStatus.MaxLength = 50
            Me.columnNSV.AllowDBNull = false
            Me.columnNSVStatus.MaxLength = 50
            Me.columnTGSV.AllowDBNull = false
            Me.columnTGSVStatus.MaxLength = 50
            Me.columnMassInAir.AllowDBNull = false
            Me.columnMandatoryMass.AllowDBNull = false
            Me.columnMassInAirStatus.MaxLength = 50
            Me.columnTotalMassStatus.MaxLength = 50
            Me.columnTotalMass.AllowDBNull = false
            Me.columnWaterVolume.AllowDBNull = false
            Me.columnMassCorrection.AllowDBNull = false
            Me.columnHYCorrectionVol.AllowDBNull = false
            Me.columnFlow.AllowDBNull = false
            Me.columnTimeToFillEmpty.AllowDBNull = false
            Me.columnTrensStatus.AllowDBNull = false
            Me.columnfVapourPres.AllowDBNull = false
            Me.columnfVapourPresStatus.MaxLength = 50
            Me.columnfGaugeAddress.AllowDBNull = false
            Me.columnfProductIndex.AllowDBNull = false
            Me.columnfAvaiableProduct.AllowDBNull = false
            Me.columnfVapourToLiquidVolumn.AllowDBNull = false
            Me.columnfVCF.AllowDBNull = false
            Me.columnfDCF.AllowDBNull = false
            Me.columnfAutoConversion.AllowDBNull = false
            Me.columnfFlowFitfulCoefficient.AllowDBNull = false
            Me.columnfUseRefDensityRefHand.AllowDBNull = false
            Me.columnfWaterLevelHand.AllowDBNull = false
            Me.columnfUseProductTemHand.AllowDBNull = false
            Me.columnfUseLevelHand.AllowDBNull = false
            Me.columnfTankFettle.AllowDBNull = false
            Me.columnfStatus.AllowDBNull = false
            Me.columnfWarehouse.AllowDBNull = false
            Me.columnfWarehouse.MaxLength = 50
            Me.columnfGaugeStatus.AllowDBNull = false
            Me.columnfGaugeStatus.MaxLength = 50
            Me.columnfAlertStatus.MaxLength = 50
            Me.columnfDisconnection.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewView_TankDataRow() As View_TankDataRow
            Return CType(Me.NewRow,View_TankDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New View_TankDataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(View_TankDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.View_TankDataRowChangedEvent) Is Nothing) Then
                RaiseEvent View_TankDataRowChanged(Me, New View_TankDataRowChangeEvent(CType(e.Row,View_TankDataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.View_TankDataRowChangingEvent) Is Nothing) Then
                RaiseEvent View_TankDataRowChanging(Me, New View_TankDataRowChangeEvent(CType(e.Row,View_TankDataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.View_TankDataRowDeletedEvent) Is Nothing) Then
                RaiseEvent View_TankDataRowDeleted(Me, New View_TankDataRowChangeEvent(CType(e.Row,View_TankDataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.View_TankDataRowDeletingEvent) Is Nothing) Then
                RaiseEvent View_TankDataRowDeleting(Me, New View_TankDataRowChangeEvent(CType(e.Row,View_TankDataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveView_TankDataRow(ByVal row As View_TankDataRow)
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
            attribute2.FixedValue = "View_TankDataDataTable"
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
    Partial Public Class View_TankTaskDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankTaskRow)
        
        Private columnfGID As Global.System.Data.DataColumn
        
        Private columnfTankName As Global.System.Data.DataColumn
        
        Private columnfTaskType As Global.System.Data.DataColumn
        
        Private columnfBeginTime As Global.System.Data.DataColumn
        
        Private columnfAutoBegin As Global.System.Data.DataColumn
        
        Private columnfEndTime As Global.System.Data.DataColumn
        
        Private columnfAutoEnd As Global.System.Data.DataColumn
        
        Private columnfTaskPassword As Global.System.Data.DataColumn
        
        Private columnfEndFlag As Global.System.Data.DataColumn
        
        Private columnfBeginOperator As Global.System.Data.DataColumn
        
        Private columnfEndOperator As Global.System.Data.DataColumn
        
        Private columnfBeginSubGID As Global.System.Data.DataColumn
        
        Private columnfEndSubGID As Global.System.Data.DataColumn
        
        Private columnfProductName As Global.System.Data.DataColumn
        
        Private columnfWaste As Global.System.Data.DataColumn
        
        Private columnfLevelChange As Global.System.Data.DataColumn
        
        Private columnfProductTemChange As Global.System.Data.DataColumn
        
        Private columnfproductDensityChange As Global.System.Data.DataColumn
        
        Private columnfGOVChange As Global.System.Data.DataColumn
        
        Private columnfGSVChange As Global.System.Data.DataColumn
        
        Private columnfNSVChange As Global.System.Data.DataColumn
        
        Private columnfTGSVChange As Global.System.Data.DataColumn
        
        Private columnfMassInAirChange As Global.System.Data.DataColumn
        
        Private columnfTotalMassChange As Global.System.Data.DataColumn
        
        Private columnfAutoTask As Global.System.Data.DataColumn
        
        Private columnfRemark As Global.System.Data.DataColumn
        
        Private columnfMassInAir As Global.System.Data.DataColumn
        
        Private columnfTGSV As Global.System.Data.DataColumn
        
        Private columnfLevel As Global.System.Data.DataColumn
        
        Private columnfWaterLevel As Global.System.Data.DataColumn
        
        Private columnfTemperature As Global.System.Data.DataColumn
        
        Private columnfGasAverageTemp As Global.System.Data.DataColumn
        
        Private columnfProductAverageTemp As Global.System.Data.DataColumn
        
        Private columnfTC As Global.System.Data.DataColumn
        
        Private columnfTambient As Global.System.Data.DataColumn
        
        Private columnfCTSh As Global.System.Data.DataColumn
        
        Private columnfTrefShell As Global.System.Data.DataColumn
        
        Private columnfVapourTemp As Global.System.Data.DataColumn
        
        Private columnfObsTemperature As Global.System.Data.DataColumn
        
        Private columnfTref As Global.System.Data.DataColumn
        
        Private columnfObsDensity As Global.System.Data.DataColumn
        
        Private columnfRefDensity As Global.System.Data.DataColumn
        
        Private columnfCurrentDensity As Global.System.Data.DataColumn
        
        Private columnfHIMSDensity As Global.System.Data.DataColumn
        
        Private columnfVCF As Global.System.Data.DataColumn
        
        Private columnfAvaiableRoom As Global.System.Data.DataColumn
        
        Private columnfAvaiableProduct As Global.System.Data.DataColumn
        
        Private columnfGTOV As Global.System.Data.DataColumn
        
        Private columnfTOV As Global.System.Data.DataColumn
        
        Private columnfGOV As Global.System.Data.DataColumn
        
        Private columnfGSV As Global.System.Data.DataColumn
        
        Private columnfNSV As Global.System.Data.DataColumn
        
        Private columnfMandatoryMass As Global.System.Data.DataColumn
        
        Private columnfTotalMass As Global.System.Data.DataColumn
        
        Private columnfMassCorrection As Global.System.Data.DataColumn
        
        Private columnfWaterVolume As Global.System.Data.DataColumn
        
        Private columnfHYCorrectionVol As Global.System.Data.DataColumn
        
        Private columnfFlow As Global.System.Data.DataColumn
        
        Private columnfVapourPres As Global.System.Data.DataColumn
        
        Private columnfTankGID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "View_TankTask"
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
        Public ReadOnly Property fGIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfGID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTankNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTankName
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskRowChanging As View_TankTaskRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskRowChanged As View_TankTaskRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskRowDeleting As View_TankTaskRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankTaskRowDeleted As View_TankTaskRowChangeEventHandler
        
    End Class
    
End Class
