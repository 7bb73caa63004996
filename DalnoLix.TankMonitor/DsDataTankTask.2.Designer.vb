Partial Public Class DsDataTankTask
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_TankDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of View_TankDataRow)
        
        Private columnfTankGID As Global.System.Data.DataColumn
        
        Private columnfGroup As Global.System.Data.DataColumn
        
        Private columnTankName As Global.System.Data.DataColumn
        
        Private columnProductName As Global.System.Data.DataColumn
        
        Private columnLocalTime As Global.System.Data.DataColumn
        
        Private columnLevel As Global.System.Data.DataColumn
        
        Private columnLevelStatus As Global.System.Data.DataColumn
        
        Private columnDisplacerLevel As Global.System.Data.DataColumn
        
        Private columnWaterLevel As Global.System.Data.DataColumn
        
        Private columnWaterStatus As Global.System.Data.DataColumn
        
        Private columnTemperature As Global.System.Data.DataColumn
        
        Private columnTempStatus As Global.System.Data.DataColumn
        
        Private columnGasAverageTemp As Global.System.Data.DataColumn
        
        Private columnProductAverageTemp As Global.System.Data.DataColumn
        
        Private columnTC As Global.System.Data.DataColumn
        
        Private columnTambient As Global.System.Data.DataColumn
        
        Private columnCTSh As Global.System.Data.DataColumn
        
        Private columnTrefShell As Global.System.Data.DataColumn
        
        Private columnVapourTemp As Global.System.Data.DataColumn
        
        Private columnVapourTempStatus As Global.System.Data.DataColumn
        
        Private columnObsTemperature As Global.System.Data.DataColumn
        
        Private columnTref As Global.System.Data.DataColumn
        
        Private columnObsDensity As Global.System.Data.DataColumn
        
        Private columnObsDensityStatus As Global.System.Data.DataColumn
        
        Private columnRefDensity As Global.System.Data.DataColumn
        
        Private columnRefDensityStatus As Global.System.Data.DataColumn
        
        Private columnCurrentDensity As Global.System.Data.DataColumn
        
        Private columnHIMSDensity As Global.System.Data.DataColumn
        
        Private columnVCF As Global.System.Data.DataColumn
        
        Private columnAvaiableRoom As Global.System.Data.DataColumn
        
        Private columnGTOV As Global.System.Data.DataColumn
        
        Private columnTOV As Global.System.Data.DataColumn
        
        Private columnTOVStatus As Global.System.Data.DataColumn
        
        Private columnGOV As Global.System.Data.DataColumn
        
        Private columnGSV As Global.System.Data.DataColumn
        
        Private columnGSVStatus As Global.System.Data.DataColumn
        
        Private columnGOVStatus As Global.System.Data.DataColumn
        
        Private columnNSV As Global.System.Data.DataColumn
        
        Private columnNSVStatus As Global.System.Data.DataColumn
        
        Private columnTGSV As Global.System.Data.DataColumn
        
        Private columnTGSVStatus As Global.System.Data.DataColumn
        
        Private columnMassInAir As Global.System.Data.DataColumn
        
        Private columnMandatoryMass As Global.System.Data.DataColumn
        
        Private columnMassInAirStatus As Global.System.Data.DataColumn
        
        Private columnTotalMassStatus As Global.System.Data.DataColumn
        
        Private columnTotalMass As Global.System.Data.DataColumn
        
        Private columnWaterVolume As Global.System.Data.DataColumn
        
        Private columnMassCorrection As Global.System.Data.DataColumn
        
        Private columnHYCorrectionVol As Global.System.Data.DataColumn
        
        Private columnFlow As Global.System.Data.DataColumn
        
        Private columnTimeToFillEmpty As Global.System.Data.DataColumn
        
        Private columnTrensStatus As Global.System.Data.DataColumn
        
        Private columnfVapourPres As Global.System.Data.DataColumn
        
        Private columnfVapourPresStatus As Global.System.Data.DataColumn
        
        Private columnfGaugeAddress As Global.System.Data.DataColumn
        
        Private columnfProductIndex As Global.System.Data.DataColumn
        
        Private columnfAvaiableProduct As Global.System.Data.DataColumn
        
        Private columnfVapourToLiquidVolumn As Global.System.Data.DataColumn
        
        Private columnfVCF As Global.System.Data.DataColumn
        
        Private columnfDCF As Global.System.Data.DataColumn
        
        Private columnfAutoConversion As Global.System.Data.DataColumn
        
        Private columnfFlowFitfulCoefficient As Global.System.Data.DataColumn
        
        Private columnfUseRefDensityRefHand As Global.System.Data.DataColumn
        
        Private columnfWaterLevelHand As Global.System.Data.DataColumn
        
        Private columnfUseProductTemHand As Global.System.Data.DataColumn
        
        Private columnfUseLevelHand As Global.System.Data.DataColumn
        
        Private columnfTankFettle As Global.System.Data.DataColumn
        
        Private columnfStatus As Global.System.Data.DataColumn
        
        Private columnfWarehouse As Global.System.Data.DataColumn
        
        Private columnfGaugeStatus As Global.System.Data.DataColumn
        
        Private columnfAlertStatus As Global.System.Data.DataColumn
        
        Private columnfDisconnection As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fDCFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfDCF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fAutoConversionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfAutoConversion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fFlowFitfulCoefficientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfFlowFitfulCoefficient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fUseRefDensityRefHandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfUseRefDensityRefHand
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fWaterLevelHandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfWaterLevelHand
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fUseProductTemHandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfUseProductTemHand
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fUseLevelHandColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfUseLevelHand
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fTankFettleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfTankFettle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fWarehouseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfWarehouse
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fGaugeStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfGaugeStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fAlertStatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfAlertStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property fDisconnectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfDisconnection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As View_TankDataRow
            Get
                Return CType(Me.Rows(index),View_TankDataRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankDataRowChanging As View_TankDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankDataRowChanged As View_TankDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankDataRowDeleting As View_TankDataRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event View_TankDataRowDeleted As View_TankDataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddView_TankDataRow(ByVal row As View_TankDataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddView_TankDataRow( _
                    ByVal fTankGID As System.Guid,  _
                    ByVal fGroup As String,  _
                    ByVal TankName As String,  _
                    ByVal ProductName As String,  _
                    ByVal LocalTime As Date,  _
                    ByVal Level As Double,  _
                    ByVal LevelStatus As String,  _
                    ByVal DisplacerLevel As Double,  _
                    ByVal WaterLevel As Double,  _
                    ByVal WaterStatus As String,  _
                    ByVal Temperature As Double,  _
                    ByVal TempStatus As String,  _
                    ByVal GasAverageTemp As Double,  _
                    ByVal ProductAverageTemp As Double,  _
                    ByVal TC As Double,  _
                    ByVal Tambient As Double,  _
                    ByVal CTSh As Double,  _
                    ByVal TrefShell As Double,  _
                    ByVal VapourTemp As Double,  _
                    ByVal VapourTempStatus As String,  _
                    ByVal ObsTemperature As Double,  _
                    ByVal Tref As Double,  _
                    ByVal ObsDensity As Double,  _
                    ByVal ObsDensityStatus As String,  _
                    ByVal RefDensity As Double,  _
                    ByVal RefDensityStatus As String,  _
                    ByVal CurrentDensity As Double,  _
                    ByVal HIMSDensity As Double,  _
                    ByVal VCF As Double,  _
                    ByVal AvaiableRoom As Double,  _
                    ByVal GTOV As Double,  _
                    ByVal TOV As Double,  _
                    ByVal TOVStatus As String,  _
                    ByVal GOV As Double,  _
                    ByVal GSV As Double,  _
                    ByVal GSVStatus As String,  _
                    ByVal GOVStatus As String,  _
                    ByVal NSV As Double,  _
                    ByVal NSVStatus As String,  _
                    ByVal TGSV As Double,  _
                    ByVal TGSVStatus As String,  _
                    ByVal MassInAir As Double,  _
                    ByVal MandatoryMass As Double,  _
                    ByVal MassInAirStatus As String,  _
                    ByVal TotalMassStatus As String,  _
                    ByVal TotalMass As Double,  _
                    ByVal WaterVolume As Double,  _
                    ByVal MassCorrection As Double,  _
                    ByVal HYCorrectionVol As Double,  _
                    ByVal Flow As Double,  _
                    ByVal TimeToFillEmpty As Integer,  _
                    ByVal TrensStatus As Integer,  _
                    ByVal fVapourPres As Double,  _
                    ByVal fVapourPresStatus As String,  _
                    ByVal fGaugeAddress As Integer,  _
                    ByVal fProductIndex As Integer,  _
                    ByVal fAvaiableProduct As Double,  _
                    ByVal fVapourToLiquidVolumn As Double,  _
                    ByVal fVCF As Double,  _
                    ByVal fDCF As Double,  _
                    ByVal fAutoConversion As Boolean,  _
                    ByVal fFlowFitfulCoefficient As Double,  _
                    ByVal fUseRefDensityRefHand As Boolean,  _
                    ByVal fWaterLevelHand As Boolean,  _
                    ByVal fUseProductTemHand As Boolean,  _
                    ByVal fUseLevelHand As Boolean,  _
                    ByVal fTankFettle As Integer,  _
                    ByVal fStatus As Integer,  _
                    ByVal fWarehouse As String,  _
                    ByVal fGaugeStatus As String,  _
                    ByVal fAlertStatus As String,  _
                    ByVal fDisconnection As Boolean) As View_TankDataRow
            Dim rowView_TankDataRow As View_TankDataRow = CType(Me.NewRow,View_TankDataRow)
            Dim columnValuesArray() As Object = New Object() {fTankGID, fGroup, TankName, ProductName, LocalTime, Level, LevelStatus, DisplacerLevel, WaterLevel, WaterStatus, Temperature, TempStatus, GasAverageTemp, ProductAverageTemp, TC, Tambient, CTSh, TrefShell, VapourTemp, VapourTempStatus, ObsTemperature, Tref, ObsDensity, ObsDensityStatus, RefDensity, RefDensityStatus, CurrentDensity, HIMSDensity, VCF, AvaiableRoom, GTOV, TOV, TOVStatus, GOV, GSV, GSVStatus, GOVStatus, NSV, NSVStatus, TGSV, TGSVStatus, MassInAir, MandatoryMass, MassInAirStatus, TotalMassStatus, TotalMass, WaterVolume, MassCorrection, HYCorrectionVol, Flow, TimeToFillEmpty, TrensStatus, fVapourPres, fVapourPresStatus, fGaugeAddress, fProductIndex, fAvaiableProduct, fVapourToLiquidVolumn, fVCF, fDCF, fAutoConversion, fFlowFitfulCoefficient, fUseRefDensityRefHand, fWaterLevelHand, fUseProductTemHand, fUseLevelHand, fTankFettle, fStatus, fWarehouse, fGaugeStatus, fAlertStatus, fDisconnection}
            rowView_TankDataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowView_TankDataRow)
            Return rowView_TankDataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByfTankGID(ByVal fTankGID As System.Guid) As View_TankDataRow
            Return CType(Me.Rows.Find(New Object() {fTankGID}),View_TankDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As View_TankDataDataTable = CType(MyBase.Clone,View_TankDataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New View_TankDataDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnfTankGID = MyBase.Columns("fTankGID")
            Me.columnfGroup = MyBase.Columns("fGroup")
            Me.columnTankName = MyBase.Columns("TankName")
            Me.columnProductName = MyBase.Columns("ProductName")
            Me.columnLocalTime = MyBase.Columns("LocalTime")
            Me.columnLevel = MyBase.Columns("Level")
            Me.columnLevelStatus = MyBase.Columns("LevelStatus")
            Me.columnDisplacerLevel = MyBase.Columns("DisplacerLevel")
            Me.columnWaterLevel = MyBase.Columns("WaterLevel")
            Me.columnWaterStatus = MyBase.Columns("WaterStatus")
            Me.columnTemperature = MyBase.Columns("Temperature")
            Me.columnTempStatus = MyBase.Columns("TempStatus")
            Me.columnGasAverageTemp = MyBase.Columns("GasAverageTemp")
            Me.columnProductAverageTemp = MyBase.Columns("ProductAverageTemp")
            Me.columnTC = MyBase.Columns("TC")
            Me.columnTambient = MyBase.Columns("Tambient")
            Me.columnCTSh = MyBase.Columns("CTSh")
            Me.columnTrefShell = MyBase.Columns("TrefShell")
            Me.columnVapourTemp = MyBase.Columns("VapourTemp")
            Me.columnVapourTempStatus = MyBase.Columns("VapourTempStatus")
            Me.columnObsTemperature = MyBase.Columns("ObsTemperature")
            Me.columnTref = MyBase.Columns("Tref")
            Me.columnObsDensity = MyBase.Columns("ObsDensity")
            Me.columnObsDensityStatus = MyBase.Columns("ObsDensityStatus")
            Me.columnRefDensity = MyBase.Columns("RefDensity")
            Me.columnRefDensityStatus = MyBase.Columns("RefDensityStatus")
            Me.columnCurrentDensity = MyBase.Columns("CurrentDensity")
            Me.columnHIMSDensity = MyBase.Columns("HIMSDensity")
            Me.columnVCF = MyBase.Columns("VCF")
            Me.columnAvaiableRoom = MyBase.Columns("AvaiableRoom")
            Me.columnGTOV = MyBase.Columns("GTOV")
            Me.columnTOV = MyBase.Columns("TOV")
            Me.columnTOVStatus = MyBase.Columns("TOVStatus")
            Me.columnGOV = MyBase.Columns("GOV")
            Me.columnGSV = MyBase.Columns("GSV")
            Me.columnGSVStatus = MyBase.Columns("GSVStatus")
            Me.columnGOVStatus = MyBase.Columns("GOVStatus")
            Me.columnNSV = MyBase.Columns("NSV")
            Me.columnNSVStatus = MyBase.Columns("NSVStatus")
            Me.columnTGSV = MyBase.Columns("TGSV")
            Me.columnTGSVStatus = MyBase.Columns("TGSVStatus")
            Me.columnMassInAir = MyBase.Columns("MassInAir")
            Me.columnMandatoryMass = MyBase.Columns("MandatoryMass")
            Me.columnMassInAirStatus = MyBase.Columns("MassInAirStatus")
            Me.columnTotalMassStatus = MyBase.Columns("TotalMassStatus")
            Me.columnTotalMass = MyBase.Columns("TotalMass")
            Me.columnWaterVolume = MyBase.Columns("WaterVolume")
            Me.columnMassCorrection = MyBase.Columns("MassCorrection")
            Me.columnHYCorrectionVol = MyBase.Columns("HYCorrectionVol")
            Me.columnFlow = MyBase.Columns("Flow")
            Me.columnTimeToFillEmpty = MyBase.Columns("TimeToFillEmpty")
            Me.columnTrensStatus = MyBase.Columns("TrensStatus")
            Me.columnfVapourPres = MyBase.Columns("fVapourPres")
            Me.columnfVapourPresStatus = MyBase.Columns("fVapourPresStatus")
            Me.columnfGaugeAddress = MyBase.Columns("fGaugeAddress")
            Me.columnfProductIndex = MyBase.Columns("fProductIndex")
            Me.columnfAvaiableProduct = MyBase.Columns("fAvaiableProduct")
            Me.columnfVapourToLiquidVolumn = MyBase.Columns("fVapourToLiquidVolumn")
            Me.columnfVCF = MyBase.Columns("fVCF")
            Me.columnfDCF = MyBase.Columns("fDCF")
            Me.columnfAutoConversion = MyBase.Columns("fAutoConversion")
            Me.columnfFlowFitfulCoefficient = MyBase.Columns("fFlowFitfulCoefficient")
            Me.columnfUseRefDensityRefHand = MyBase.Columns("fUseRefDensityRefHand")
            Me.columnfWaterLevelHand = MyBase.Columns("fWaterLevelHand")
            Me.columnfUseProductTemHand = MyBase.Columns("fUseProductTemHand")
            Me.columnfUseLevelHand = MyBase.Columns("fUseLevelHand")
            Me.columnfTankFettle = MyBase.Columns("fTankFettle")
            Me.columnfStatus = MyBase.Columns("fStatus")
            Me.columnfWarehouse = MyBase.Columns("fWarehouse")
            Me.columnfGaugeStatus = MyBase.Columns("fGaugeStatus")
            Me.columnfAlertStatus = MyBase.Columns("fAlertStatus")
            Me.columnfDisconnection = MyBase.Columns("fDisconnection")
        End Sub
        
    End Class
    
End Class
