Option Strict Off
Option Explicit On

Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TempView_SendTicket1Row
        Inherits Global.System.Data.DataRow
        
        Private tableTempView_SendTicket1 As TempView_SendTicket1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endValidDate() As Date
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.endValidDateColumn),Date)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.endValidDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnPrinted() As Boolean
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.blnPrintedColumn),Boolean)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.blnPrintedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property blnStock() As Boolean
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.blnStockColumn),Boolean)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.blnStockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainShipped() As Boolean
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.mainShippedColumn),Boolean)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainShippedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainErrIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.mainErrIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""mainErrIndex""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainErrIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainRemark() As String
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.mainRemarkColumn),String)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainRemarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property State() As Integer
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.StateColumn),Integer)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.StateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property nvarMaker() As String
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.nvarMakerColumn),String)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.nvarMakerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property dtMake() As Date
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.dtMakeColumn),Date)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.dtMakeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateUser() As String
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.updateUserColumn),String)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.updateUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainUpdateStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.mainUpdateStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""mainUpdateStamp""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainUpdateStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateTime() As Date
            Get
                Return CType(Me(Me.tableTempView_SendTicket1.updateTimeColumn),Date)
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.updateTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.mainIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""mainID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.mainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property planID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.planIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""planID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.planIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_of_ladingCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.bill_of_ladingCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""bill_of_ladingCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.bill_of_ladingCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property goodsCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.goodsCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""goodsCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.goodsCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipperCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.shipperCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""shipperCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.shipperCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property customerCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.customerCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""customerCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.customerCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.cabinIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""cabinIndex""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.cabinIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.cabinCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""cabinCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.cabinCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tankCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.tankCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""tankCode""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.tankCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property instrumentAddress() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.instrumentAddressColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""instrumentAddress""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.instrumentAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property armIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.armIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""armIndex""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.armIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property slotID() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.slotIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""slotID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.slotIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinMaxAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.cabinMaxAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""cabinMaxAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.cabinMaxAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property surplusAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.surplusAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""surplusAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.surplusAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property presetAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.presetAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""presetAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.presetAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property realAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.realAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""realAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.realAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property entryNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.entryNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""entryNumber""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.entryNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grossAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.grossAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""grossAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.grossAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property netAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.netAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""netAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.netAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumGrossBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""accumGrossBeforeAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumGrossBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumGrossAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""accumGrossAfterAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumGrossAfterAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumNetBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""accumNetBeforeAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumNetBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.accumNetAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""accumNetAfterAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.accumNetAfterAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.additiveAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""additiveAmount1""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.additiveAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.additiveAmount2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""additiveAmount2""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.additiveAmount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.additiveAmount3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""additiveAmount3""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.additiveAmount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.additiveAmount4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""additiveAmount4""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.additiveAmount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.errIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""errIndex""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.errIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tableTempView_SendTicket1.errInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""TempView_SendTicket1""中列""errInfo""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableTempView_SendTicket1.errInfoColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
