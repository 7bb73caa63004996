Option Strict Off
Option Explicit On

Partial Public Class DSSendTicket
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SendMainTicketRow
        Inherits Global.System.Data.DataRow
        
        Private tableSendMainTicket As SendMainTicketDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property endValidDate() As Date
            Get
                Return CType(Me(Me.tableSendMainTicket.endValidDateColumn),Date)
            End Get
            Set
                Me(Me.tableSendMainTicket.endValidDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property updateStamp() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableSendMainTicket.updateStampColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendMainTicket””中列““updateStamp””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendMainTicket.updateStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceType() As Integer
            Get
                Return CType(Me(Me.tableSendMainTicket.conveyanceTypeColumn),Integer)
            End Get
            Set
                Me(Me.tableSendMainTicket.conveyanceTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceCode() As String
            Get
                Return CType(Me(Me.tableSendMainTicket.conveyanceCodeColumn),String)
            End Get
            Set
                Me(Me.tableSendMainTicket.conveyanceCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property conveyanceDriver() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendMainTicket.conveyanceDriverColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendMainTicket””中列““conveyanceDriver””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendMainTicket.conveyanceDriverColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errInfo() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendMainTicket.errInfoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendMainTicket””中列““errInfo””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendMainTicket.errInfoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property operatorUser() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendMainTicket.operatorUserColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendMainTicket””中列““operatorUser””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendMainTicket.operatorUserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bayCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendMainTicket.bayCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendMainTicket””中列““bayCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendMainTicket.bayCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsequipmentAddressNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.equipmentAddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetequipmentAddressNull()
            Me(Me.tableSendMainTicket.equipmentAddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IstransactionNumberNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.transactionNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SettransactionNumberNull()
            Me(Me.tableSendMainTicket.transactionNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IserrIndexNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.errIndexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SeterrIndexNull()
            Me(Me.tableSendMainTicket.errIndexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsupdateStampNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.updateStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetupdateStampNull()
            Me(Me.tableSendMainTicket.updateStampColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsconveyanceDriverNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.conveyanceDriverColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetconveyanceDriverNull()
            Me(Me.tableSendMainTicket.conveyanceDriverColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IserrInfoNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.errInfoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SeterrInfoNull()
            Me(Me.tableSendMainTicket.errInfoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsoperatorUserNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.operatorUserColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetoperatorUserNull()
            Me(Me.tableSendMainTicket.operatorUserColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsbayCodeNull() As Boolean
            Return Me.IsNull(Me.tableSendMainTicket.bayCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetbayCodeNull()
            Me(Me.tableSendMainTicket.bayCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSendSubTicketRows() As SendSubTicketRow()
            If (Me.Table.ChildRelations("SendSubTicket_SendMainTicket") Is Nothing) Then
                Return New SendSubTicketRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SendSubTicket_SendMainTicket")),SendSubTicketRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SendSubTicketRow
        Inherits Global.System.Data.DataRow
        
        Private tableSendSubTicket As SendSubTicketDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSendSubTicket = CType(Me.Table,SendSubTicketDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property intID() As Integer
            Get
                Return CType(Me(Me.tableSendSubTicket.intIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSendSubTicket.intIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property mainID() As Integer
            Get
                Return CType(Me(Me.tableSendSubTicket.mainIDColumn),Integer)
            End Get
            Set
                Me(Me.tableSendSubTicket.mainIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property planID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.planIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““planID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.planIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_of_ladingCode() As String
            Get
                Return CType(Me(Me.tableSendSubTicket.bill_of_ladingCodeColumn),String)
            End Get
            Set
                Me(Me.tableSendSubTicket.bill_of_ladingCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property goodsCode() As String
            Get
                Return CType(Me(Me.tableSendSubTicket.goodsCodeColumn),String)
            End Get
            Set
                Me(Me.tableSendSubTicket.goodsCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinIndex() As Integer
            Get
                Return CType(Me(Me.tableSendSubTicket.cabinIndexColumn),Integer)
            End Get
            Set
                Me(Me.tableSendSubTicket.cabinIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tankCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.tankCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““tankCode””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.tankCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property slotID() As String
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.slotIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““slotID””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.slotIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property instrumentAddress() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.instrumentAddressColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““instrumentAddress””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.instrumentAddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property armIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.armIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““armIndex””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.armIndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cabinMaxAmount() As Decimal
            Get
                Return CType(Me(Me.tableSendSubTicket.cabinMaxAmountColumn),Decimal)
            End Get
            Set
                Me(Me.tableSendSubTicket.cabinMaxAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property surplusAmount() As Decimal
            Get
                Return CType(Me(Me.tableSendSubTicket.surplusAmountColumn),Decimal)
            End Get
            Set
                Me(Me.tableSendSubTicket.surplusAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property presetAmount() As Decimal
            Get
                Return CType(Me(Me.tableSendSubTicket.presetAmountColumn),Decimal)
            End Get
            Set
                Me(Me.tableSendSubTicket.presetAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property realAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.realAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““realAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.realAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property entryNumber() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.entryNumberColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““entryNumber””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.entryNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grossAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.grossAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““grossAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.grossAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property netAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.netAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““netAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.netAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.accumGrossBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““accumGrossBeforeAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.accumGrossBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumGrossAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.accumGrossAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““accumGrossAfterAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.accumGrossAfterAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetBeforeAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.accumNetBeforeAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““accumNetBeforeAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.accumNetBeforeAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property accumNetAfterAmount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.accumNetAfterAmountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““accumNetAfterAmount””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.accumNetAfterAmountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.additiveAmount1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““additiveAmount1””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.additiveAmount1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.additiveAmount2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““additiveAmount2””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.additiveAmount2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount3() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.additiveAmount3Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““additiveAmount3””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.additiveAmount3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property additiveAmount4() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.additiveAmount4Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““additiveAmount4””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.additiveAmount4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shipped() As Boolean
            Get
                Return CType(Me(Me.tableSendSubTicket.shippedColumn),Boolean)
            End Get
            Set
                Me(Me.tableSendSubTicket.shippedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property errIndex() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSendSubTicket.errIndexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("表““SendSubTicket””中列““errIndex””的值为 DBNull。", e)
                End Try
            End Get
            Set
                Me(Me.tableSendSubTicket.errIndexColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
