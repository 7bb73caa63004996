''' <summary>
''' Typed DataSet Soms_SlotsDataSet1 (table ArcSlots), the data set its TableAdapter and forms work on.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class Soms_SlotsDataSet1
    Inherits Global.System.Data.DataSet

    Private tableArcSlots As ArcSlotsDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "Soms_SlotsDataSet1"
        Me.tableArcSlots = New ArcSlotsDataTable()
        MyBase.Tables.Add(Me.tableArcSlots)
    End Sub

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ArcSlots() As ArcSlotsDataTable
        Get
            Return Me.tableArcSlots
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Soms_SlotsDataSet1 = CType(MyBase.Clone, Soms_SlotsDataSet1)
        cln.tableArcSlots = CType(cln.Tables("ArcSlots"), ArcSlotsDataTable)
        Return cln
    End Function

    Public Delegate Sub ArcSlotsRowChangeEventHandler(ByVal sender As Object, ByVal e As ArcSlotsRowChangeEvent)

    <Global.System.Serializable()> _
    Partial Public Class ArcSlotsDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArcSlotsRow)

        Private columnSlotID As Global.System.Data.DataColumn
        Private columngoodsID As Global.System.Data.DataColumn
        Private columnbayNo As Global.System.Data.DataColumn
        Private columnRemark As Global.System.Data.DataColumn
        Private columnOperatorID As Global.System.Data.DataColumn
        Private columnOperateTime As Global.System.Data.DataColumn
        Private columnTankID As Global.System.Data.DataColumn
        Private columninstrumentAddress As Global.System.Data.DataColumn
        Private columnupdateStamp As Global.System.Data.DataColumn
        Private columnarmIndex As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "ArcSlots"
            Me.InitClass()
        End Sub

        Friend Sub InitVars()
            Me.columnSlotID = MyBase.Columns("SlotID")
            Me.columngoodsID = MyBase.Columns("goodsID")
            Me.columnbayNo = MyBase.Columns("bayNo")
            Me.columnRemark = MyBase.Columns("Remark")
            Me.columnOperatorID = MyBase.Columns("OperatorID")
            Me.columnOperateTime = MyBase.Columns("OperateTime")
            Me.columnTankID = MyBase.Columns("TankID")
            Me.columninstrumentAddress = MyBase.Columns("instrumentAddress")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
            Me.columnarmIndex = MyBase.Columns("armIndex")
        End Sub

        Public ReadOnly Property SlotIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSlotID
            End Get
        End Property

        Public ReadOnly Property goodsIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngoodsID
            End Get
        End Property

        Public ReadOnly Property bayNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbayNo
            End Get
        End Property

        Public ReadOnly Property RemarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRemark
            End Get
        End Property

        Public ReadOnly Property OperatorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperatorID
            End Get
        End Property

        Public ReadOnly Property OperateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperateTime
            End Get
        End Property

        Public ReadOnly Property TankIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTankID
            End Get
        End Property

        Public ReadOnly Property instrumentAddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columninstrumentAddress
            End Get
        End Property

        Public ReadOnly Property updateStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateStamp
            End Get
        End Property

        Public ReadOnly Property armIndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarmIndex
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ArcSlotsRow
            Get
                Return CType(Me.Rows(index), ArcSlotsRow)
            End Get
        End Property

        Public Event ArcSlotsRowChanging As ArcSlotsRowChangeEventHandler
        Public Event ArcSlotsRowChanged As ArcSlotsRowChangeEventHandler
        Public Event ArcSlotsRowDeleting As ArcSlotsRowChangeEventHandler
        Public Event ArcSlotsRowDeleted As ArcSlotsRowChangeEventHandler

        Public Overloads Sub AddArcSlotsRow(ByVal row As ArcSlotsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewArcSlotsRow() As ArcSlotsRow
            Return CType(Me.NewRow, ArcSlotsRow)
        End Function

        Public Sub RemoveArcSlotsRow(ByVal row As ArcSlotsRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByinstrumentAddressarmIndex(ByVal instrumentAddress As Integer, ByVal armIndex As Integer) As ArcSlotsRow
            Return CType(Me.Rows.Find(New Object() {instrumentAddress, armIndex}), ArcSlotsRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArcSlotsDataTable = CType(MyBase.Clone, ArcSlotsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArcSlotsDataTable()
        End Function

        Private Sub InitClass()
            Me.columnSlotID = New Global.System.Data.DataColumn("SlotID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSlotID)
            Me.columngoodsID = New Global.System.Data.DataColumn("goodsID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoodsID)
            Me.columnbayNo = New Global.System.Data.DataColumn("bayNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbayNo)
            Me.columnRemark = New Global.System.Data.DataColumn("Remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRemark)
            Me.columnOperatorID = New Global.System.Data.DataColumn("OperatorID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperatorID)
            Me.columnOperateTime = New Global.System.Data.DataColumn("OperateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperateTime)
            Me.columnTankID = New Global.System.Data.DataColumn("TankID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTankID)
            Me.columninstrumentAddress = New Global.System.Data.DataColumn("instrumentAddress", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninstrumentAddress)
            Me.columninstrumentAddress.AllowDBNull = False
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnupdateStamp.ReadOnly = True
            Me.columnarmIndex = New Global.System.Data.DataColumn("armIndex", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarmIndex)
            Me.columnarmIndex.AllowDBNull = False
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columninstrumentAddress, Me.columnarmIndex}, True))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArcSlotsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArcSlotsRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ArcSlotsRowChanged(Me, New ArcSlotsRowChangeEvent(CType(e.Row, ArcSlotsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ArcSlotsRowChanging(Me, New ArcSlotsRowChangeEvent(CType(e.Row, ArcSlotsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ArcSlotsRowDeleted(Me, New ArcSlotsRowChangeEvent(CType(e.Row, ArcSlotsRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ArcSlotsRowDeleting(Me, New ArcSlotsRowChangeEvent(CType(e.Row, ArcSlotsRow), e.Action))
        End Sub
    End Class

    Partial Public Class ArcSlotsRow
        Inherits Global.System.Data.DataRow

        Private tableArcSlots As ArcSlotsDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableArcSlots = CType(Me.Table, ArcSlotsDataTable)
        End Sub

        Public Property SlotID() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.SlotIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column SlotID of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.SlotIDColumn) = value
            End Set
        End Property

        Public Function IsSlotIDNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.SlotIDColumn)
        End Function

        Public Sub SetSlotIDNull()
            Me(Me.tableArcSlots.SlotIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property goodsID() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.goodsIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column goodsID of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.goodsIDColumn) = value
            End Set
        End Property

        Public Function IsgoodsIDNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.goodsIDColumn)
        End Function

        Public Sub SetgoodsIDNull()
            Me(Me.tableArcSlots.goodsIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property bayNo() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.bayNoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column bayNo of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.bayNoColumn) = value
            End Set
        End Property

        Public Function IsbayNoNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.bayNoColumn)
        End Function

        Public Sub SetbayNoNull()
            Me(Me.tableArcSlots.bayNoColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property Remark() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.RemarkColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column Remark of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.RemarkColumn) = value
            End Set
        End Property

        Public Function IsRemarkNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.RemarkColumn)
        End Function

        Public Sub SetRemarkNull()
            Me(Me.tableArcSlots.RemarkColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property OperatorID() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.OperatorIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column OperatorID of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.OperatorIDColumn) = value
            End Set
        End Property

        Public Function IsOperatorIDNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.OperatorIDColumn)
        End Function

        Public Sub SetOperatorIDNull()
            Me(Me.tableArcSlots.OperatorIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property OperateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.OperateTimeColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column OperateTime of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableArcSlots.OperateTimeColumn) = value
            End Set
        End Property

        Public Function IsOperateTimeNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.OperateTimeColumn)
        End Function

        Public Sub SetOperateTimeNull()
            Me(Me.tableArcSlots.OperateTimeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property TankID() As String
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.TankIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column TankID of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcSlots.TankIDColumn) = value
            End Set
        End Property

        Public Function IsTankIDNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.TankIDColumn)
        End Function

        Public Sub SetTankIDNull()
            Me(Me.tableArcSlots.TankIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property instrumentAddress() As Integer
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.instrumentAddressColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column instrumentAddress of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableArcSlots.instrumentAddressColumn) = value
            End Set
        End Property

        Public Function IsinstrumentAddressNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.instrumentAddressColumn)
        End Function

        Public Sub SetinstrumentAddressNull()
            Me(Me.tableArcSlots.instrumentAddressColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property updateStamp() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.updateStampColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column updateStamp of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.tableArcSlots.updateStampColumn) = value
            End Set
        End Property

        Public Function IsupdateStampNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.updateStampColumn)
        End Function

        Public Sub SetupdateStampNull()
            Me(Me.tableArcSlots.updateStampColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property armIndex() As Integer
            Get
                Try
                    Return CType(Me(Me.tableArcSlots.armIndexColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column armIndex of table ArcSlots is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableArcSlots.armIndexColumn) = value
            End Set
        End Property

        Public Function IsarmIndexNull() As Boolean
            Return Me.IsNull(Me.tableArcSlots.armIndexColumn)
        End Function

        Public Sub SetarmIndexNull()
            Me(Me.tableArcSlots.armIndexColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    Public Class ArcSlotsRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ArcSlotsRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ArcSlotsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ArcSlotsRow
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
