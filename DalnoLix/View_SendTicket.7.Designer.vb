Option Strict Off
Option Explicit On

Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TempView_SendTicket1Row
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property temperature() As Single
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.temperatureColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““temperature””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.temperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lastTemperature() As Single
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.lastTemperatureColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““lastTemperature””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.lastTemperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property density() As Single
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.densityColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““density””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.densityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““remark””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipped() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.shippedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““shipped””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.shippedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intState() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.intStateColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““intState””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.intStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property beginFillTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.beginFillTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““beginFillTime””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.beginFillTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endFillTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.endFillTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““endFillTime””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.endFillTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.updateStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““updateStamp””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.updateStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.intIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““intID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.intIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property StateString() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.StateStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““StateString””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.StateStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property unitTypeString() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.unitTypeStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““unitTypeString””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.unitTypeStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceTypeString() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.conveyanceTypeStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““conveyanceTypeString””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.conveyanceTypeStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainIDCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.mainIDCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““mainIDCount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainIDCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property planID1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.planID1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““planID1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.planID1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_of_ladingCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.bill_of_ladingCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““bill_of_ladingCode1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.bill_of_ladingCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinIndex1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.cabinIndex1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““cabinIndex1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.cabinIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tankCode1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.tankCode1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““tankCode1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.tankCode1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property slotID1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.slotID1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““slotID1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.slotID1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property instrumentAddress1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.instrumentAddress1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““instrumentAddress1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.instrumentAddress1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property armIndex1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.armIndex1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““armIndex1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.armIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinMaxAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.cabinMaxAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““cabinMaxAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.cabinMaxAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property surplusAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.surplusAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““surplusAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.surplusAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property presetAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.presetAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““presetAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.presetAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property realAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.realAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““realAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.realAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property entryNumber1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.entryNumber1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““entryNumber1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.entryNumber1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grossAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.grossAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““grossAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.grossAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property netAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.netAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““netAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.netAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossBeforeAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumGrossBeforeAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““accumGrossBeforeAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumGrossBeforeAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossAfterAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumGrossAfterAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““accumGrossAfterAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumGrossAfterAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetBeforeAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumNetBeforeAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““accumNetBeforeAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumNetBeforeAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetAfterAmount1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumNetAfterAmount1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““accumNetAfterAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumNetAfterAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errIndex1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.errIndex1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““errIndex1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.errIndex1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property temperature1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.temperature1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““temperature1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.temperature1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lastTemperature1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.lastTemperature1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““lastTemperature1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.lastTemperature1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property density1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.density1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““density1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.density1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intState1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.intState1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““TempView_SendTicket1””中列““intState1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.intState1Column) = value
            End Set
        End Property
        
    End Class
    
End Class
