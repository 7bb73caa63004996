Partial Public Class DsDataTankTask
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_TankDataRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProductAverageTemp() As Double
            Get
                Return CType(Me(Me.tableView_TankData.ProductAverageTempColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.ProductAverageTempColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TC() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TCColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Tambient() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TambientColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TambientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CTSh() As Double
            Get
                Return CType(Me(Me.tableView_TankData.CTShColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.CTShColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TrefShell() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TrefShellColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TrefShellColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VapourTemp() As Double
            Get
                Return CType(Me(Me.tableView_TankData.VapourTempColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.VapourTempColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VapourTempStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.VapourTempStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""VapourTempStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.VapourTempStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ObsTemperature() As Double
            Get
                Return CType(Me(Me.tableView_TankData.ObsTemperatureColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.ObsTemperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Tref() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TrefColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TrefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ObsDensity() As Double
            Get
                Return CType(Me(Me.tableView_TankData.ObsDensityColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.ObsDensityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ObsDensityStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.ObsDensityStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""ObsDensityStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.ObsDensityStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RefDensity() As Double
            Get
                Return CType(Me(Me.tableView_TankData.RefDensityColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.RefDensityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RefDensityStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.RefDensityStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""RefDensityStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.RefDensityStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CurrentDensity() As Double
            Get
                Return CType(Me(Me.tableView_TankData.CurrentDensityColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.CurrentDensityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HIMSDensity() As Double
            Get
                Return CType(Me(Me.tableView_TankData.HIMSDensityColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.HIMSDensityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VCF() As Double
            Get
                Return CType(Me(Me.tableView_TankData.VCFColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.VCFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AvaiableRoom() As Double
            Get
                Return CType(Me(Me.tableView_TankData.AvaiableRoomColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.AvaiableRoomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GTOV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.GTOVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.GTOVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TOVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TOVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TOVStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.TOVStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""TOVStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.TOVStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GOV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.GOVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.GOVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GSV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.GSVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.GSVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GSVStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.GSVStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""GSVStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.GSVStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GOVStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.GOVStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""GOVStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.GOVStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NSV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.NSVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.NSVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NSVStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.NSVStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""NSVStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.NSVStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TGSV() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TGSVColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TGSVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TGSVStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.TGSVStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""TGSVStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.TGSVStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MassInAir() As Double
            Get
                Return CType(Me(Me.tableView_TankData.MassInAirColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.MassInAirColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MandatoryMass() As Double
            Get
                Return CType(Me(Me.tableView_TankData.MandatoryMassColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.MandatoryMassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MassInAirStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.MassInAirStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""MassInAirStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.MassInAirStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalMassStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.TotalMassStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""TotalMassStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.TotalMassStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TotalMass() As Double
            Get
                Return CType(Me(Me.tableView_TankData.TotalMassColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.TotalMassColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WaterVolume() As Double
            Get
                Return CType(Me(Me.tableView_TankData.WaterVolumeColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.WaterVolumeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MassCorrection() As Double
            Get
                Return CType(Me(Me.tableView_TankData.MassCorrectionColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.MassCorrectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HYCorrectionVol() As Double
            Get
                Return CType(Me(Me.tableView_TankData.HYCorrectionVolColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.HYCorrectionVolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Flow() As Double
            Get
                Return CType(Me(Me.tableView_TankData.FlowColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.FlowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TimeToFillEmpty() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.TimeToFillEmptyColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.TimeToFillEmptyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TrensStatus() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.TrensStatusColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.TrensStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fVapourPres() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fVapourPresColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fVapourPresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fVapourPresStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.fVapourPresStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""fVapourPresStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.fVapourPresStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGaugeAddress() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.fGaugeAddressColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.fGaugeAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fProductIndex() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.fProductIndexColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.fProductIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fAvaiableProduct() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fAvaiableProductColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fAvaiableProductColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fVapourToLiquidVolumn() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fVapourToLiquidVolumnColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fVapourToLiquidVolumnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fVCF() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fVCFColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fVCFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fDCF() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fDCFColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fDCFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fAutoConversion() As Boolean
            Get
                Return CType(Me(Me.tableView_TankData.fAutoConversionColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_TankData.fAutoConversionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fFlowFitfulCoefficient() As Double
            Get
                Return CType(Me(Me.tableView_TankData.fFlowFitfulCoefficientColumn),Double)
            End Get
            Set
                Me(Me.tableView_TankData.fFlowFitfulCoefficientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUseRefDensityRefHand() As Boolean
            Get
                Return CType(Me(Me.tableView_TankData.fUseRefDensityRefHandColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_TankData.fUseRefDensityRefHandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fWaterLevelHand() As Boolean
            Get
                Return CType(Me(Me.tableView_TankData.fWaterLevelHandColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_TankData.fWaterLevelHandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUseProductTemHand() As Boolean
            Get
                Return CType(Me(Me.tableView_TankData.fUseProductTemHandColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_TankData.fUseProductTemHandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fUseLevelHand() As Boolean
            Get
                Return CType(Me(Me.tableView_TankData.fUseLevelHandColumn),Boolean)
            End Get
            Set
                Me(Me.tableView_TankData.fUseLevelHandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fTankFettle() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.fTankFettleColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.fTankFettleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fStatus() As Integer
            Get
                Return CType(Me(Me.tableView_TankData.fStatusColumn),Integer)
            End Get
            Set
                Me(Me.tableView_TankData.fStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fWarehouse() As String
            Get
                Return CType(Me(Me.tableView_TankData.fWarehouseColumn),String)
            End Get
            Set
                Me(Me.tableView_TankData.fWarehouseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fGaugeStatus() As String
            Get
                Return CType(Me(Me.tableView_TankData.fGaugeStatusColumn),String)
            End Get
            Set
                Me(Me.tableView_TankData.fGaugeStatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fAlertStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_TankData.fAlertStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_TankData""中列""fAlertStatus""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_TankData.fAlertStatusColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
