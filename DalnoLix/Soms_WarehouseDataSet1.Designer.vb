''' <summary>
''' Typed DataSet Soms_WarehouseDataSet1 (table ArcWarehouses), the data set its TableAdapter and forms work on.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class Soms_WarehouseDataSet1
    Inherits Global.System.Data.DataSet

    Private tableArcWarehouses As ArcWarehousesDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "Soms_WarehouseDataSet1"
        Me.tableArcWarehouses = New ArcWarehousesDataTable()
        MyBase.Tables.Add(Me.tableArcWarehouses)
    End Sub

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ArcWarehouses() As ArcWarehousesDataTable
        Get
            Return Me.tableArcWarehouses
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Soms_WarehouseDataSet1 = CType(MyBase.Clone, Soms_WarehouseDataSet1)
        cln.tableArcWarehouses = CType(cln.Tables("ArcWarehouses"), ArcWarehousesDataTable)
        Return cln
    End Function

    Public Delegate Sub ArcWarehousesRowChangeEventHandler(ByVal sender As Object, ByVal e As ArcWarehousesRowChangeEvent)

    <Global.System.Serializable()> _
    Partial Public Class ArcWarehousesDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArcWarehousesRow)

        Private columnWarehouseID As Global.System.Data.DataColumn
        Private columnWarehouseName As Global.System.Data.DataColumn
        Private columnAddress As Global.System.Data.DataColumn
        Private columnTelno As Global.System.Data.DataColumn
        Private columnFaxnumber As Global.System.Data.DataColumn
        Private columnManagerid As Global.System.Data.DataColumn
        Private columnRemark As Global.System.Data.DataColumn
        Private columnState As Global.System.Data.DataColumn
        Private columnOperatorid As Global.System.Data.DataColumn
        Private columnOperatetime As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "ArcWarehouses"
            Me.InitClass()
        End Sub

        Friend Sub InitVars()
            Me.columnWarehouseID = MyBase.Columns("WarehouseID")
            Me.columnWarehouseName = MyBase.Columns("WarehouseName")
            Me.columnAddress = MyBase.Columns("Address")
            Me.columnTelno = MyBase.Columns("Telno")
            Me.columnFaxnumber = MyBase.Columns("Faxnumber")
            Me.columnManagerid = MyBase.Columns("Managerid")
            Me.columnRemark = MyBase.Columns("Remark")
            Me.columnState = MyBase.Columns("State")
            Me.columnOperatorid = MyBase.Columns("Operatorid")
            Me.columnOperatetime = MyBase.Columns("Operatetime")
        End Sub

        Public ReadOnly Property WarehouseIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWarehouseID
            End Get
        End Property

        Public ReadOnly Property WarehouseNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWarehouseName
            End Get
        End Property

        Public ReadOnly Property AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddress
            End Get
        End Property

        Public ReadOnly Property TelnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelno
            End Get
        End Property

        Public ReadOnly Property FaxnumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFaxnumber
            End Get
        End Property

        Public ReadOnly Property ManageridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnManagerid
            End Get
        End Property

        Public ReadOnly Property RemarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRemark
            End Get
        End Property

        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnState
            End Get
        End Property

        Public ReadOnly Property OperatoridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperatorid
            End Get
        End Property

        Public ReadOnly Property OperatetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperatetime
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ArcWarehousesRow
            Get
                Return CType(Me.Rows(index), ArcWarehousesRow)
            End Get
        End Property

        Public Event ArcWarehousesRowChanging As ArcWarehousesRowChangeEventHandler
        Public Event ArcWarehousesRowChanged As ArcWarehousesRowChangeEventHandler
        Public Event ArcWarehousesRowDeleting As ArcWarehousesRowChangeEventHandler
        Public Event ArcWarehousesRowDeleted As ArcWarehousesRowChangeEventHandler

        Public Overloads Sub AddArcWarehousesRow(ByVal row As ArcWarehousesRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewArcWarehousesRow() As ArcWarehousesRow
            Return CType(Me.NewRow, ArcWarehousesRow)
        End Function

        Public Sub RemoveArcWarehousesRow(ByVal row As ArcWarehousesRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByWarehouseID(ByVal WarehouseID As String) As ArcWarehousesRow
            Return CType(Me.Rows.Find(New Object() {WarehouseID}), ArcWarehousesRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArcWarehousesDataTable = CType(MyBase.Clone, ArcWarehousesDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArcWarehousesDataTable()
        End Function

        Private Sub InitClass()
            Me.columnWarehouseID = New Global.System.Data.DataColumn("WarehouseID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarehouseID)
            Me.columnWarehouseID.AllowDBNull = False
            Me.columnWarehouseName = New Global.System.Data.DataColumn("WarehouseName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarehouseName)
            Me.columnAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress)
            Me.columnTelno = New Global.System.Data.DataColumn("Telno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelno)
            Me.columnFaxnumber = New Global.System.Data.DataColumn("Faxnumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFaxnumber)
            Me.columnManagerid = New Global.System.Data.DataColumn("Managerid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnManagerid)
            Me.columnRemark = New Global.System.Data.DataColumn("Remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRemark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnOperatorid = New Global.System.Data.DataColumn("Operatorid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperatorid)
            Me.columnOperatetime = New Global.System.Data.DataColumn("Operatetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperatetime)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnWarehouseID}, True))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArcWarehousesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArcWarehousesRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ArcWarehousesRowChanged(Me, New ArcWarehousesRowChangeEvent(CType(e.Row, ArcWarehousesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ArcWarehousesRowChanging(Me, New ArcWarehousesRowChangeEvent(CType(e.Row, ArcWarehousesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ArcWarehousesRowDeleted(Me, New ArcWarehousesRowChangeEvent(CType(e.Row, ArcWarehousesRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ArcWarehousesRowDeleting(Me, New ArcWarehousesRowChangeEvent(CType(e.Row, ArcWarehousesRow), e.Action))
        End Sub
    End Class

    Partial Public Class ArcWarehousesRow
        Inherits Global.System.Data.DataRow

        Private tableArcWarehouses As ArcWarehousesDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableArcWarehouses = CType(Me.Table, ArcWarehousesDataTable)
        End Sub

        Public Property WarehouseID() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.WarehouseIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column WarehouseID of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.WarehouseIDColumn) = value
            End Set
        End Property

        Public Function IsWarehouseIDNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.WarehouseIDColumn)
        End Function

        Public Sub SetWarehouseIDNull()
            Me(Me.tableArcWarehouses.WarehouseIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property WarehouseName() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.WarehouseNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column WarehouseName of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.WarehouseNameColumn) = value
            End Set
        End Property

        Public Function IsWarehouseNameNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.WarehouseNameColumn)
        End Function

        Public Sub SetWarehouseNameNull()
            Me(Me.tableArcWarehouses.WarehouseNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Address() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.AddressColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Address of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.AddressColumn) = value
            End Set
        End Property

        Public Function IsAddressNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.AddressColumn)
        End Function

        Public Sub SetAddressNull()
            Me(Me.tableArcWarehouses.AddressColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Telno() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.TelnoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Telno of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.TelnoColumn) = value
            End Set
        End Property

        Public Function IsTelnoNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.TelnoColumn)
        End Function

        Public Sub SetTelnoNull()
            Me(Me.tableArcWarehouses.TelnoColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Faxnumber() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.FaxnumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Faxnumber of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.FaxnumberColumn) = value
            End Set
        End Property

        Public Function IsFaxnumberNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.FaxnumberColumn)
        End Function

        Public Sub SetFaxnumberNull()
            Me(Me.tableArcWarehouses.FaxnumberColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Managerid() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.ManageridColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Managerid of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.ManageridColumn) = value
            End Set
        End Property

        Public Function IsManageridNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.ManageridColumn)
        End Function

        Public Sub SetManageridNull()
            Me(Me.tableArcWarehouses.ManageridColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Remark() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.RemarkColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Remark of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.RemarkColumn) = value
            End Set
        End Property

        Public Function IsRemarkNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.RemarkColumn)
        End Function

        Public Sub SetRemarkNull()
            Me(Me.tableArcWarehouses.RemarkColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property State() As Byte
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.StateColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column State of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte)
                Me(Me.tableArcWarehouses.StateColumn) = value
            End Set
        End Property

        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.StateColumn)
        End Function

        Public Sub SetStateNull()
            Me(Me.tableArcWarehouses.StateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Operatorid() As String
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.OperatoridColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Operatorid of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcWarehouses.OperatoridColumn) = value
            End Set
        End Property

        Public Function IsOperatoridNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.OperatoridColumn)
        End Function

        Public Sub SetOperatoridNull()
            Me(Me.tableArcWarehouses.OperatoridColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Operatetime() As Date
            Get
                Try
                    Return CType(Me(Me.tableArcWarehouses.OperatetimeColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Operatetime of table ArcWarehouses is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableArcWarehouses.OperatetimeColumn) = value
            End Set
        End Property

        Public Function IsOperatetimeNull() As Boolean
            Return Me.IsNull(Me.tableArcWarehouses.OperatetimeColumn)
        End Function

        Public Sub SetOperatetimeNull()
            Me(Me.tableArcWarehouses.OperatetimeColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    Public Class ArcWarehousesRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ArcWarehousesRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ArcWarehousesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ArcWarehousesRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
