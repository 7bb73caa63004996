''' <summary>
''' Typed DataSet ArcTrain (table ArcTrain), the data set its TableAdapter and forms work on.
''' </summary>
<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class ArcTrain
    Inherits Global.System.Data.DataSet

    Private tableArcTrain As ArcTrainDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "ArcTrain"
        Me.tableArcTrain = New ArcTrainDataTable()
        MyBase.Tables.Add(Me.tableArcTrain)
    End Sub

    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property _ArcTrain() As ArcTrainDataTable
        Get
            Return Me.tableArcTrain
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ArcTrain = CType(MyBase.Clone, ArcTrain)
        cln.tableArcTrain = CType(cln.Tables("ArcTrain"), ArcTrainDataTable)
        Return cln
    End Function

    Public Delegate Sub ArcTrainRowChangeEventHandler(ByVal sender As Object, ByVal e As ArcTrainRowChangeEvent)

    <Global.System.Serializable()> _
    Partial Public Class ArcTrainDataTable
        Inherits Global.System.Data.TypedTableBase(Of ArcTrainRow)

        Private columnintID As Global.System.Data.DataColumn
        Private columntrainCode As Global.System.Data.DataColumn
        Private columnfactory As Global.System.Data.DataColumn
        Private columncreateTime As Global.System.Data.DataColumn
        Private columnweightSelf As Global.System.Data.DataColumn
        Private columnweightCarry As Global.System.Data.DataColumn
        Private columndteRepair1 As Global.System.Data.DataColumn
        Private columnowner As Global.System.Data.DataColumn
        Private columnContactPerson As Global.System.Data.DataColumn
        Private columnstrRemark As Global.System.Data.DataColumn
        Private columnState As Global.System.Data.DataColumn
        Private columnuserCode As Global.System.Data.DataColumn
        Private columnupdateTime As Global.System.Data.DataColumn
        Private columnupdateStamp As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "ArcTrain"
            Me.InitClass()
        End Sub

        Friend Sub InitVars()
            Me.columnintID = MyBase.Columns("intID")
            Me.columntrainCode = MyBase.Columns("trainCode")
            Me.columnfactory = MyBase.Columns("factory")
            Me.columncreateTime = MyBase.Columns("createTime")
            Me.columnweightSelf = MyBase.Columns("weightSelf")
            Me.columnweightCarry = MyBase.Columns("weightCarry")
            Me.columndteRepair1 = MyBase.Columns("dteRepair1")
            Me.columnowner = MyBase.Columns("owner")
            Me.columnContactPerson = MyBase.Columns("ContactPerson")
            Me.columnstrRemark = MyBase.Columns("strRemark")
            Me.columnState = MyBase.Columns("State")
            Me.columnuserCode = MyBase.Columns("userCode")
            Me.columnupdateTime = MyBase.Columns("updateTime")
            Me.columnupdateStamp = MyBase.Columns("updateStamp")
        End Sub

        Public ReadOnly Property intIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnintID
            End Get
        End Property

        Public ReadOnly Property trainCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntrainCode
            End Get
        End Property

        Public ReadOnly Property factoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfactory
            End Get
        End Property

        Public ReadOnly Property createTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreateTime
            End Get
        End Property

        Public ReadOnly Property weightSelfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnweightSelf
            End Get
        End Property

        Public ReadOnly Property weightCarryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnweightCarry
            End Get
        End Property

        Public ReadOnly Property dteRepair1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columndteRepair1
            End Get
        End Property

        Public ReadOnly Property ownerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnowner
            End Get
        End Property

        Public ReadOnly Property ContactPersonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactPerson
            End Get
        End Property

        Public ReadOnly Property strRemarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstrRemark
            End Get
        End Property

        Public ReadOnly Property StateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnState
            End Get
        End Property

        Public ReadOnly Property userCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuserCode
            End Get
        End Property

        Public ReadOnly Property updateTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateTime
            End Get
        End Property

        Public ReadOnly Property updateStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnupdateStamp
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ArcTrainRow
            Get
                Return CType(Me.Rows(index), ArcTrainRow)
            End Get
        End Property

        Public Event ArcTrainRowChanging As ArcTrainRowChangeEventHandler
        Public Event ArcTrainRowChanged As ArcTrainRowChangeEventHandler
        Public Event ArcTrainRowDeleting As ArcTrainRowChangeEventHandler
        Public Event ArcTrainRowDeleted As ArcTrainRowChangeEventHandler

        Public Overloads Sub AddArcTrainRow(ByVal row As ArcTrainRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewArcTrainRow() As ArcTrainRow
            Return CType(Me.NewRow, ArcTrainRow)
        End Function

        Public Sub RemoveArcTrainRow(ByVal row As ArcTrainRow)
            Me.Rows.Remove(row)
        End Sub

        Public Function FindBytrainCode(ByVal trainCode As String) As ArcTrainRow
            Return CType(Me.Rows.Find(New Object() {trainCode}), ArcTrainRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ArcTrainDataTable = CType(MyBase.Clone, ArcTrainDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ArcTrainDataTable()
        End Function

        Private Sub InitClass()
            Me.columnintID = New Global.System.Data.DataColumn("intID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnintID)
            Me.columnintID.AutoIncrement = True
            Me.columnintID.AutoIncrementSeed = -1
            Me.columnintID.AutoIncrementStep = -1
            Me.columnintID.ReadOnly = True
            Me.columntrainCode = New Global.System.Data.DataColumn("trainCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntrainCode)
            Me.columntrainCode.AllowDBNull = False
            Me.columnfactory = New Global.System.Data.DataColumn("factory", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfactory)
            Me.columncreateTime = New Global.System.Data.DataColumn("createTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreateTime)
            Me.columnweightSelf = New Global.System.Data.DataColumn("weightSelf", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnweightSelf)
            Me.columnweightCarry = New Global.System.Data.DataColumn("weightCarry", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnweightCarry)
            Me.columndteRepair1 = New Global.System.Data.DataColumn("dteRepair1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndteRepair1)
            Me.columnowner = New Global.System.Data.DataColumn("owner", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnowner)
            Me.columnContactPerson = New Global.System.Data.DataColumn("ContactPerson", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactPerson)
            Me.columnstrRemark = New Global.System.Data.DataColumn("strRemark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstrRemark)
            Me.columnState = New Global.System.Data.DataColumn("State", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnState)
            Me.columnuserCode = New Global.System.Data.DataColumn("userCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuserCode)
            Me.columnupdateTime = New Global.System.Data.DataColumn("updateTime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateTime)
            Me.columnupdateStamp = New Global.System.Data.DataColumn("updateStamp", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnupdateStamp)
            Me.columnupdateStamp.ReadOnly = True
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columntrainCode}, True))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ArcTrainRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ArcTrainRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ArcTrainRowChanged(Me, New ArcTrainRowChangeEvent(CType(e.Row, ArcTrainRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ArcTrainRowChanging(Me, New ArcTrainRowChangeEvent(CType(e.Row, ArcTrainRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ArcTrainRowDeleted(Me, New ArcTrainRowChangeEvent(CType(e.Row, ArcTrainRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ArcTrainRowDeleting(Me, New ArcTrainRowChangeEvent(CType(e.Row, ArcTrainRow), e.Action))
        End Sub
    End Class

    Partial Public Class ArcTrainRow
        Inherits Global.System.Data.DataRow

        Private tableArcTrain As ArcTrainDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableArcTrain = CType(Me.Table, ArcTrainDataTable)
        End Sub

        Public Property intID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.intIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column intID of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableArcTrain.intIDColumn) = value
            End Set
        End Property

        Public Function IsintIDNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.intIDColumn)
        End Function

        Public Sub SetintIDNull()
            Me(Me.tableArcTrain.intIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property trainCode() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.trainCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column trainCode of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.trainCodeColumn) = value
            End Set
        End Property

        Public Function IstrainCodeNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.trainCodeColumn)
        End Function

        Public Sub SettrainCodeNull()
            Me(Me.tableArcTrain.trainCodeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property factory() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.factoryColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column factory of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.factoryColumn) = value
            End Set
        End Property

        Public Function IsfactoryNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.factoryColumn)
        End Function

        Public Sub SetfactoryNull()
            Me(Me.tableArcTrain.factoryColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property createTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.createTimeColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column createTime of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableArcTrain.createTimeColumn) = value
            End Set
        End Property

        Public Function IscreateTimeNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.createTimeColumn)
        End Function

        Public Sub SetcreateTimeNull()
            Me(Me.tableArcTrain.createTimeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property weightSelf() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.weightSelfColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column weightSelf of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableArcTrain.weightSelfColumn) = value
            End Set
        End Property

        Public Function IsweightSelfNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.weightSelfColumn)
        End Function

        Public Sub SetweightSelfNull()
            Me(Me.tableArcTrain.weightSelfColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property weightCarry() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.weightCarryColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column weightCarry of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableArcTrain.weightCarryColumn) = value
            End Set
        End Property

        Public Function IsweightCarryNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.weightCarryColumn)
        End Function

        Public Sub SetweightCarryNull()
            Me(Me.tableArcTrain.weightCarryColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property dteRepair1() As Date
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.dteRepair1Column), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column dteRepair1 of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableArcTrain.dteRepair1Column) = value
            End Set
        End Property

        Public Function IsdteRepair1Null() As Boolean
            Return Me.IsNull(Me.tableArcTrain.dteRepair1Column)
        End Function

        Public Sub SetdteRepair1Null()
            Me(Me.tableArcTrain.dteRepair1Column) = Global.System.Convert.DBNull
        End Sub

        Public Property owner() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.ownerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column owner of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.ownerColumn) = value
            End Set
        End Property

        Public Function IsownerNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.ownerColumn)
        End Function

        Public Sub SetownerNull()
            Me(Me.tableArcTrain.ownerColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property ContactPerson() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.ContactPersonColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column ContactPerson of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.ContactPersonColumn) = value
            End Set
        End Property

        Public Function IsContactPersonNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.ContactPersonColumn)
        End Function

        Public Sub SetContactPersonNull()
            Me(Me.tableArcTrain.ContactPersonColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property strRemark() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.strRemarkColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column strRemark of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.strRemarkColumn) = value
            End Set
        End Property

        Public Function IsstrRemarkNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.strRemarkColumn)
        End Function

        Public Sub SetstrRemarkNull()
            Me(Me.tableArcTrain.strRemarkColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property State() As Short
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.StateColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column State of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tableArcTrain.StateColumn) = value
            End Set
        End Property

        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.StateColumn)
        End Function

        Public Sub SetStateNull()
            Me(Me.tableArcTrain.StateColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property userCode() As String
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.userCodeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column userCode of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableArcTrain.userCodeColumn) = value
            End Set
        End Property

        Public Function IsuserCodeNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.userCodeColumn)
        End Function

        Public Sub SetuserCodeNull()
            Me(Me.tableArcTrain.userCodeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property updateTime() As Date
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.updateTimeColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column updateTime of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableArcTrain.updateTimeColumn) = value
            End Set
        End Property

        Public Function IsupdateTimeNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.updateTimeColumn)
        End Function

        Public Sub SetupdateTimeNull()
            Me(Me.tableArcTrain.updateTimeColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property updateStamp() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableArcTrain.updateStampColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Column updateStamp of table ArcTrain is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.tableArcTrain.updateStampColumn) = value
            End Set
        End Property

        Public Function IsupdateStampNull() As Boolean
            Return Me.IsNull(Me.tableArcTrain.updateStampColumn)
        End Function

        Public Sub SetupdateStampNull()
            Me(Me.tableArcTrain.updateStampColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    Public Class ArcTrainRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ArcTrainRow
        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ArcTrainRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ArcTrainRow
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
