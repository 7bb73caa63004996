Partial Public Class View_SendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class View_SendTicketRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property surplusAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.surplusAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""surplusAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.surplusAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property presetAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.presetAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""presetAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.presetAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property realAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.realAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""realAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.realAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property entryNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.entryNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""entryNumber""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.entryNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grossAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.grossAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""grossAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.grossAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property netAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.netAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""netAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.netAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumGrossBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumGrossBeforeAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumGrossBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumGrossAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumGrossAfterAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumGrossAfterAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumNetBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumNetBeforeAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumNetBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.accumNetAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""accumNetAfterAmount""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.accumNetAfterAmountColumn) = value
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
        Public Property errIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.errIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""errIndex""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.errIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.errInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""errInfo""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.errInfoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property temperature() As Single
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.temperatureColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""temperature""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.temperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property lastTemperature() As Single
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.lastTemperatureColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""lastTemperature""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.lastTemperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property density() As Single
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.densityColumn),Single)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""density""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.densityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""remark""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipped() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.shippedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""shipped""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.shippedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intState() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.intStateColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""intState""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.intStateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property beginFillTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.beginFillTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""beginFillTime""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.beginFillTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endFillTime() As Date
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.endFillTimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""endFillTime""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.endFillTimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.updateStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""updateStamp""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.updateStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableView_SendTicket.intIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表""View_SendTicket""中列""intID""的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableView_SendTicket.intIDColumn) = value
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
        Public Function IsmainUpdateStampNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.mainUpdateStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetmainUpdateStampNull()
            Me(Me.tableView_SendTicket.mainUpdateStampColumn) = Global.System.Convert.DBNull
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
        Public Function IsplanIDNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.planIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetplanIDNull()
            Me(Me.tableView_SendTicket.planIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isbill_of_ladingCodeNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.bill_of_ladingCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setbill_of_ladingCodeNull()
            Me(Me.tableView_SendTicket.bill_of_ladingCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsgoodsCodeNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.goodsCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetgoodsCodeNull()
            Me(Me.tableView_SendTicket.goodsCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsshipperCodeNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.shipperCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetshipperCodeNull()
            Me(Me.tableView_SendTicket.shipperCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscustomerCodeNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.customerCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetcustomerCodeNull()
            Me(Me.tableView_SendTicket.customerCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IscabinIndexNull() As Boolean
            Return Me.IsNull(Me.tableView_SendTicket.cabinIndexColumn)
        End Function
        
    End Class
    
End Class
