''' <summary>
''' Typed DataSet WinHelper (table tabList), the data set its TableAdapter and forms work on.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class WinHelper
    Inherits Global.System.Data.DataSet

    Private tabletabList As tabListDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "WinHelper"
        Me.tabletabList = New tabListDataTable()
        MyBase.Tables.Add(Me.tabletabList)
    End Sub

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property tabList() As tabListDataTable
        Get
            Return Me.tabletabList
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As WinHelper = CType(MyBase.Clone, WinHelper)
        cln.tabletabList = CType(cln.Tables("tabList"), tabListDataTable)
        Return cln
    End Function

    Public Delegate Sub tabListRowChangeEventHandler(ByVal sender As Object, ByVal e As tabListRowChangeEvent)

    <Global.System.Serializable()> _
    Partial Public Class tabListDataTable
        Inherits Global.System.Data.TypedTableBase(Of tabListRow)

        Private columnintID As Global.System.Data.DataColumn
        Private columnstrName As Global.System.Data.DataColumn
        Private columnstrValue As Global.System.Data.DataColumn
        Private columnstrClass As Global.System.Data.DataColumn
        Private columnintType As Global.System.Data.DataColumn
        Private columnsintState As Global.System.Data.DataColumn
        Private columnintOperatorID As Global.System.Data.DataColumn
        Private columndteoperateTime As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tabList"
            Me.InitClass()
        End Sub

        Friend Sub InitVars()
            Me.columnintID = MyBase.Columns("intID")
            Me.columnstrName = MyBase.Columns("strName")
            Me.columnstrValue = MyBase.Columns("strValue")
            Me.columnstrClass = MyBase.Columns("strClass")
            Me.columnintType = MyBase.Columns("intType")
            Me.columnsintState = MyBase.Columns("sintState")
            Me.columnintOperatorID = MyBase.Columns("intOperatorID")
            Me.columndteoperateTime = MyBase.Columns("dteoperateTime")
        End Sub

        Public ReadOnly Property intIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintID
            End Get
        End Property

        Public ReadOnly Property strNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstrName
            End Get
        End Property

        Public ReadOnly Property strValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstrValue
            End Get
        End Property

        Public ReadOnly Property strClassColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstrClass
            End Get
        End Property

        Public ReadOnly Property intTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintType
            End Get
        End Property

        Public ReadOnly Property sintStateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsintState
            End Get
        End Property

        Public ReadOnly Property intOperatorIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintOperatorID
            End Get
        End Property

        Public ReadOnly Property dteoperateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndteoperateTime
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As tabListRow
            Get
                Return CType(Me.Rows(index), tabListRow)
            End Get
        End Property

        Public Event tabListRowChanging As tabListRowChangeEventHandler
        Public Event tabListRowChanged As tabListRowChangeEventHandler
        Public Event tabListRowDeleting As tabListRowChangeEventHandler
        Public Event tabListRowDeleted As tabListRowChangeEventHandler

        Public Overloads Sub AddtabListRow(ByVal row As tabListRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewtabListRow() As tabListRow
            Return CType(Me.NewRow, tabListRow)
        End Function

        Public Sub RemovetabListRow(ByVal row As tabListRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function FindByintID(ByVal intID As Integer) As tabListRow
            Return CType(Me.Rows.Find(New Object() {intID}), tabListRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tabListDataTable = CType(MyBase.Clone, tabListDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tabListDataTable()
        End Function

        Private Sub InitClass()
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnintID.AutoIncrement = True
            Me.columnintID.AutoIncrementSeed = -1
            Me.columnintID.AutoIncrementStep = -1
            Me.columnintID.ReadOnly = True
            Me.columnstrName = New Global.System.Data.DataColumn("strName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrName)
            Me.columnstrValue = New Global.System.Data.DataColumn("strValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrValue)
            Me.columnstrClass = New Global.System.Data.DataColumn("strClass", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrClass)
            Me.columnintType = New Global.System.Data.DataColumn("intType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintType)
            Me.columnsintState = New Global.System.Data.DataColumn("sintState", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsintState)
            Me.columnintOperatorID = New Global.System.Data.DataColumn("intOperatorID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintOperatorID)
            Me.columndteoperateTime = New Global.System.Data.DataColumn("dteoperateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndteoperateTime)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnintID}, True))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tabListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tabListRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent tabListRowChanged(Me, New tabListRowChangeEvent(CType(e.Row, tabListRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent tabListRowChanging(Me, New tabListRowChangeEvent(CType(e.Row, tabListRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent tabListRowDeleted(Me, New tabListRowChangeEvent(CType(e.Row, tabListRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent tabListRowDeleting(Me, New tabListRowChangeEvent(CType(e.Row, tabListRow), e.Action))
        End Sub
    End Class

    Partial Public Class tabListRow
        Inherits Global.System.Data.DataRow

        Private tabletabList As tabListDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletabList = CType(Me.Table, tabListDataTable)
        End Sub

        Public Property intID() As Integer
            Get
                Try
                    Return CType(Me(Me.tabletabList.intIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column intID of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tabletabList.intIDColumn) = value
            End Set
        End Property

        Public Function IsintIDNull() As Boolean
            Return Me.IsNull(Me.tabletabList.intIDColumn)
        End Function

        Public Sub SetintIDNull()
            Me(Me.tabletabList.intIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property strName() As String
            Get
                Try
                    Return CType(Me(Me.tabletabList.strNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column strName of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabletabList.strNameColumn) = value
            End Set
        End Property

        Public Function IsstrNameNull() As Boolean
            Return Me.IsNull(Me.tabletabList.strNameColumn)
        End Function

        Public Sub SetstrNameNull()
            Me(Me.tabletabList.strNameColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property strValue() As String
            Get
                Try
                    Return CType(Me(Me.tabletabList.strValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column strValue of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabletabList.strValueColumn) = value
            End Set
        End Property

        Public Function IsstrValueNull() As Boolean
            Return Me.IsNull(Me.tabletabList.strValueColumn)
        End Function

        Public Sub SetstrValueNull()
            Me(Me.tabletabList.strValueColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property strClass() As String
            Get
                Try
                    Return CType(Me(Me.tabletabList.strClassColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column strClass of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabletabList.strClassColumn) = value
            End Set
        End Property

        Public Function IsstrClassNull() As Boolean
            Return Me.IsNull(Me.tabletabList.strClassColumn)
        End Function

        Public Sub SetstrClassNull()
            Me(Me.tabletabList.strClassColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property intType() As Integer
            Get
                Try
                    Return CType(Me(Me.tabletabList.intTypeColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column intType of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tabletabList.intTypeColumn) = value
            End Set
        End Property

        Public Function IsintTypeNull() As Boolean
            Return Me.IsNull(Me.tabletabList.intTypeColumn)
        End Function

        Public Sub SetintTypeNull()
            Me(Me.tabletabList.intTypeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property sintState() As Short
            Get
                Try
                    Return CType(Me(Me.tabletabList.sintStateColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column sintState of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tabletabList.sintStateColumn) = value
            End Set
        End Property

        Public Function IssintStateNull() As Boolean
            Return Me.IsNull(Me.tabletabList.sintStateColumn)
        End Function

        Public Sub SetsintStateNull()
            Me(Me.tabletabList.sintStateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property intOperatorID() As Integer
            Get
                Try
                    Return CType(Me(Me.tabletabList.intOperatorIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column intOperatorID of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tabletabList.intOperatorIDColumn) = value
            End Set
        End Property

        Public Function IsintOperatorIDNull() As Boolean
            Return Me.IsNull(Me.tabletabList.intOperatorIDColumn)
        End Function

        Public Sub SetintOperatorIDNull()
            Me(Me.tabletabList.intOperatorIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property dteoperateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tabletabList.dteoperateTimeColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column dteoperateTime of table tabList is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tabletabList.dteoperateTimeColumn) = value
            End Set
        End Property

        Public Function IsdteoperateTimeNull() As Boolean
            Return Me.IsNull(Me.tabletabList.dteoperateTimeColumn)
        End Function

        Public Sub SetdteoperateTimeNull()
            Me(Me.tabletabList.dteoperateTimeColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    Public Class tabListRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As tabListRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As tabListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As tabListRow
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
