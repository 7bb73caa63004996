Option Strict Off
Option Explicit On

Partial Public Class DSSendTicket
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TempSendMainTicketDataTable
        Inherits Global.System.Data.TypedTableBase(Of TempSendMainTicketRow)
        
        Private columnintID As Global.System.Data.DataColumn
        
        Private columnserialNo As Global.System.Data.DataColumn
        
        Private columncheckCode As Global.System.Data.DataColumn
        
        Private columnequipmentAddress As Global.System.Data.DataColumn
        
        Private columntransactionNumber As Global.System.Data.DataColumn
        
        Private columnunitType As Global.System.Data.DataColumn
        
        Private columnblnPrinted As Global.System.Data.DataColumn
        
        Private columnblnStock As Global.System.Data.DataColumn
        
        Private columnshipped As Global.System.Data.DataColumn
        
        Private columnerrIndex As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnState As Global.System.Data.DataColumn
        
        Private columnnvarMaker As Global.System.Data.DataColumn
        
        Private columndtMake As Global.System.Data.DataColumn
        
        Private columnupdateUser As Global.System.Data.DataColumn
        
        Private columnupdateTime As Global.System.Data.DataColumn
        
        Private columnbeginValidDate As Global.System.Data.DataColumn
        
        Private columnendValidDate As Global.System.Data.DataColumn
        
        Private columnupdateStamp As Global.System.Data.DataColumn
        
        Private columnconveyanceType As Global.System.Data.DataColumn
        
        Private columnconveyanceCode As Global.System.Data.DataColumn
        
        Private columnconveyanceDriver As Global.System.Data.DataColumn
        
        Private columnerrInfo As Global.System.Data.DataColumn
        
        Private columnoperatorUser As Global.System.Data.DataColumn
        
        Private columnbayCode As Global.System.Data.DataColumn
        
        Private columnchrUnitType As Global.System.Data.DataColumn
        
        Private columnchrBeginValidDate As Global.System.Data.DataColumn
        
        Private columnchrEndValidDate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TempSendMainTicket"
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
        Public ReadOnly Property intIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property serialNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserialNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property checkCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheckCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property equipmentAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnequipmentAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property transactionNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntransactionNumber
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property unitTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnunitType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property blnPrintedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnblnPrinted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property blnStockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnblnStock
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property shippedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipped
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property errIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnerrIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property nvarMakerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnvarMaker
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property dtMakeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndtMake
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateUser
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateTime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property beginValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbeginValidDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property endValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnendValidDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property updateStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateStamp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property conveyanceDriverColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnconveyanceDriver
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property errInfoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnerrInfo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property operatorUserColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoperatorUser
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bayCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbayCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property chrUnitTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchrUnitType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property chrBeginValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchrBeginValidDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property chrEndValidDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnchrEndValidDate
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TempSendMainTicketRow
            Get
                Return CType(Me.Rows(index),TempSendMainTicketRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempSendMainTicketRowChanging As TempSendMainTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempSendMainTicketRowChanged As TempSendMainTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempSendMainTicketRowDeleting As TempSendMainTicketRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event TempSendMainTicketRowDeleted As TempSendMainTicketRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddTempSendMainTicketRow(ByVal row As TempSendMainTicketRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddTempSendMainTicketRow( _
                    ByVal serialNo As String,  _
                    ByVal checkCode As String,  _
                    ByVal equipmentAddress As Integer,  _
                    ByVal transactionNumber As Integer,  _
                    ByVal unitType As Integer,  _
                    ByVal blnPrinted As Boolean,  _
                    ByVal blnStock As Boolean,  _
                    ByVal shipped As Boolean,  _
                    ByVal errIndex As Integer,  _
                    ByVal remark As String,  _
                    ByVal State As Integer,  _
                    ByVal nvarMaker As String,  _
                    ByVal dtMake As Date,  _
                    ByVal updateUser As String,  _
                    ByVal updateTime As Date,  _
                    ByVal beginValidDate As Date,  _
                    ByVal endValidDate As Date,  _
                    ByVal updateStamp As Byte(),  _
                    ByVal conveyanceType As Integer,  _
                    ByVal conveyanceCode As String,  _
                    ByVal conveyanceDriver As String,  _
                    ByVal errInfo As String,  _
                    ByVal operatorUser As String,  _
                    ByVal bayCode As String,  _
                    ByVal chrUnitType As String,  _
                    ByVal chrBeginValidDate As String,  _
                    ByVal chrEndValidDate As String) As TempSendMainTicketRow
            Dim rowTempSendMainTicketRow As TempSendMainTicketRow = CType(Me.NewRow,TempSendMainTicketRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, serialNo, checkCode, equipmentAddress, transactionNumber, unitType, blnPrinted, blnStock, shipped, errIndex, remark, State, nvarMaker, dtMake, updateUser, updateTime, beginValidDate, endValidDate, updateStamp, conveyanceType, conveyanceCode, conveyanceDriver, errInfo, operatorUser, bayCode, chrUnitType, chrBeginValidDate, chrEndValidDate}
            rowTempSendMainTicketRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTempSendMainTicketRow)
            Return rowTempSendMainTicketRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByserialNo(ByVal serialNo As String) As TempSendMainTicketRow
            Return CType(Me.Rows.Find(New Object() {serialNo}),TempSendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TempSendMainTicketDataTable = CType(MyBase.Clone,TempSendMainTicketDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TempSendMainTicketDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnintID = MyBase.Columns("intID")
            Me.columnserialNo = MyBase.Columns("serialNo")
            Me.columncheckCode = MyBase.Columns("checkCode")
            Me.columnequipmentAddress = MyBase.Columns("equipmentAddress")
            Me.columntransactionNumber = MyBase.Columns("transactionNumber")
            Me.columnunitType = MyBase.Columns("unitType")
            Me.columnblnPrinted = MyBase.Columns("blnPrinted")
            Me.columnblnStock = MyBase.Columns("blnStock")
            Me.columnshipped = MyBase.Columns("shipped")
            Me.columnerrIndex = MyBase.Columns("errIndex")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnState = MyBase.Columns("State")
            Me.columnnvarMaker = MyBase.Columns("nvarMaker")
            Me.columndtMake = MyBase.Columns("dtMake")
            Me.columnupdateUser = MyBase.Columns("updateUser")
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnbeginValidDate = MyBase.Columns("beginValidDate")
            Me.columnendValidDate = MyBase.Columns("endValidDate")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnconveyanceType = MyBase.Columns("conveyanceType")
            Me.columnconveyanceCode = MyBase.Columns("conveyanceCode")
            Me.columnconveyanceDriver = MyBase.Columns("conveyanceDriver")
            Me.columnerrInfo = MyBase.Columns("errInfo")
            Me.columnoperatorUser = MyBase.Columns("operatorUser")
            Me.columnbayCode = MyBase.Columns("bayCode")
            Me.columnchrUnitType = MyBase.Columns("chrUnitType")
            Me.columnchrBeginValidDate = MyBase.Columns("chrBeginValidDate")
            Me.columnchrEndValidDate = MyBase.Columns("chrEndValidDate")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnserialNo = New Global.System.Data.DataColumn("serialNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserialNo)
            Me.columncheckCode = New Global.System.Data.DataColumn("checkCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheckCode)
            Me.columnequipmentAddress = New Global.System.Data.DataColumn("equipmentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnequipmentAddress)
            Me.columntransactionNumber = New Global.System.Data.DataColumn("transactionNumber", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntransactionNumber)
            Me.columnunitType = New Global.System.Data.DataColumn("unitType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnunitType)
            Me.columnblnPrinted = New Global.System.Data.DataColumn("blnPrinted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnPrinted)
            Me.columnblnStock = New Global.System.Data.DataColumn("blnStock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnblnStock)
            Me.columnshipped = New Global.System.Data.DataColumn("shipped", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshipped)
            Me.columnerrIndex = New Global.System.Data.DataColumn("errIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrIndex)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnnvarMaker = New Global.System.Data.DataColumn("nvarMaker", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnvarMaker)
            Me.columndtMake = New Global.System.Data.DataColumn("dtMake", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndtMake)
            Me.columnupdateUser = New Global.System.Data.DataColumn("updateUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateUser)
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnbeginValidDate = New Global.System.Data.DataColumn("beginValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbeginValidDate)
            Me.columnendValidDate = New Global.System.Data.DataColumn("endValidDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnendValidDate)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnconveyanceType = New Global.System.Data.DataColumn("conveyanceType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceType)
            Me.columnconveyanceCode = New Global.System.Data.DataColumn("conveyanceCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceCode)
            Me.columnconveyanceDriver = New Global.System.Data.DataColumn("conveyanceDriver", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnconveyanceDriver)
            Me.columnerrInfo = New Global.System.Data.DataColumn("errInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnerrInfo)
            Me.columnoperatorUser = New Global.System.Data.DataColumn("operatorUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoperatorUser)
            Me.columnbayCode = New Global.System.Data.DataColumn("bayCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbayCode)
            Me.columnchrUnitType = New Global.System.Data.DataColumn("chrUnitType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchrUnitType)
            Me.columnchrBeginValidDate = New Global.System.Data.DataColumn("chrBeginValidDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchrBeginValidDate)
            Me.columnchrEndValidDate = New Global.System.Data.DataColumn("chrEndValidDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnchrEndValidDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnserialNo}, true))
            Me.columnintID.AutoIncrement = true
            Me.columnintID.AllowDBNull = false
            Me.columnintID.ReadOnly = true
            Me.columnserialNo.AllowDBNull = false
            Me.columnserialNo.Unique = true
            Me.columnserialNo.MaxLength = 11
            Me.columncheckCode.AllowDBNull = false
            Me.columncheckCode.MaxLength = 6
            Me.columnequipmentAddress.DefaultValue = CType(0,Integer)
            Me.columntransactionNumber.DefaultValue = CType(0,Integer)
            Me.columnunitType.AllowDBNull = false
            Me.columnblnPrinted.AllowDBNull = false
            Me.columnblnPrinted.DefaultValue = CType(false,Boolean)
            Me.columnblnStock.AllowDBNull = false
            Me.columnblnStock.DefaultValue = CType(false,Boolean)
            Me.columnshipped.AllowDBNull = false
            Me.columnshipped.DefaultValue = CType(false,Boolean)
            Me.columnremark.AllowDBNull = false
            Me.columnremark.MaxLength = 250
            Me.columnState.AllowDBNull = false
            Me.columnnvarMaker.AllowDBNull = false
            Me.columnnvarMaker.MaxLength = 20
            Me.columndtMake.AllowDBNull = false
            Me.columnupdateUser.AllowDBNull = false
            Me.columnupdateUser.MaxLength = 20
            Me.columnupdateTime.AllowDBNull = false
            Me.columnbeginValidDate.AllowDBNull = false
            Me.columnendValidDate.AllowDBNull = false
            Me.columnupdateStamp.ReadOnly = true
            Me.columnconveyanceType.AllowDBNull = false
            Me.columnconveyanceCode.AllowDBNull = false
            Me.columnconveyanceCode.MaxLength = 20
            Me.columnconveyanceDriver.MaxLength = 20
            Me.columnerrInfo.MaxLength = 100
            Me.columnoperatorUser.MaxLength = 20
            Me.columnbayCode.MaxLength = 50
            Me.columnchrUnitType.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewTempSendMainTicketRow() As TempSendMainTicketRow
            Return CType(Me.NewRow,TempSendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TempSendMainTicketRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TempSendMainTicketRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TempSendMainTicketRowChangedEvent) Is Nothing) Then
                RaiseEvent TempSendMainTicketRowChanged(Me, New TempSendMainTicketRowChangeEvent(CType(e.Row,TempSendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TempSendMainTicketRowChangingEvent) Is Nothing) Then
                RaiseEvent TempSendMainTicketRowChanging(Me, New TempSendMainTicketRowChangeEvent(CType(e.Row,TempSendMainTicketRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TempSendMainTicketRowDeletedEvent) Is Nothing) Then
                RaiseEvent TempSendMainTicketRowDeleted(Me, New TempSendMainTicketRowChangeEvent(CType(e.Row,TempSendMainTicketRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
