Namespace CarTableAdapters

    ''' <summary>
    ''' TableAdapter of Car.ArcCars on SQL Server (System.Data.SqlClient).
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class ArcCarsTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        Private _clearBeforeFill As Boolean = True

        Private Const selectSql As String = "SELECT [CarID], [trademark], [ContactPerson], [Inc], [Phone], [GoodsID], [MaxNum], [Remark], [State], [Operatorid], [Operatetime] FROM [dbo].[ArcCars]"

        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then Me.InitAdapter()
                Return Me._adapter
            End Get
        End Property

        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then Me._connection = MyHub.mBase.connection
                Return Me._connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
                Me._connection = value
                If (Me._adapter IsNot Nothing) Then Me.setCommandConnection()
            End Set
        End Property

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        Private Sub setCommandConnection()
            For Each lCommand As Global.System.Data.SqlClient.SqlCommand In New Global.System.Data.SqlClient.SqlCommand() {Me._adapter.SelectCommand, Me._adapter.InsertCommand, Me._adapter.UpdateCommand, Me._adapter.DeleteCommand}
                If lCommand IsNot Nothing Then lCommand.Connection = Me.Connection
            Next
        End Sub

        Private Shared Function createParameter(pName As String, pType As Global.System.Data.SqlDbType, pColumn As String, pVersion As Global.System.Data.DataRowVersion) As Global.System.Data.SqlClient.SqlParameter
            Dim lParameter As New Global.System.Data.SqlClient.SqlParameter(pName, pType)
            lParameter.SourceColumn = pColumn
            lParameter.SourceVersion = pVersion
            Return lParameter
        End Function

        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "ArcCars"
            tableMapping.ColumnMappings.Add("CarID", "CarID")
            tableMapping.ColumnMappings.Add("trademark", "trademark")
            tableMapping.ColumnMappings.Add("ContactPerson", "ContactPerson")
            tableMapping.ColumnMappings.Add("Inc", "Inc")
            tableMapping.ColumnMappings.Add("Phone", "Phone")
            tableMapping.ColumnMappings.Add("GoodsID", "GoodsID")
            tableMapping.ColumnMappings.Add("MaxNum", "MaxNum")
            tableMapping.ColumnMappings.Add("Remark", "Remark")
            tableMapping.ColumnMappings.Add("State", "State")
            tableMapping.ColumnMappings.Add("Operatorid", "Operatorid")
            tableMapping.ColumnMappings.Add("Operatetime", "Operatetime")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand(selectSql)
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [dbo].[ArcCars] ([CarID], [trademark], [ContactPerson], [Inc], [Phone], [GoodsID], [MaxNum], [Remark], [State], [Operatorid], [Operatetime]) VALUES (@CarID, @trademark, @ContactPerson, @Inc, @Phone, @GoodsID, @MaxNum, @Remark, @State, @Operatorid, @Operatetime)")
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@CarID", Global.System.Data.SqlDbType.NVarChar, "CarID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@trademark", Global.System.Data.SqlDbType.NVarChar, "trademark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@ContactPerson", Global.System.Data.SqlDbType.NVarChar, "ContactPerson", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@Inc", Global.System.Data.SqlDbType.NVarChar, "Inc", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@Phone", Global.System.Data.SqlDbType.NVarChar, "Phone", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@GoodsID", Global.System.Data.SqlDbType.NVarChar, "GoodsID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@MaxNum", Global.System.Data.SqlDbType.Real, "MaxNum", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@Remark", Global.System.Data.SqlDbType.NVarChar, "Remark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@State", Global.System.Data.SqlDbType.TinyInt, "State", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@Operatorid", Global.System.Data.SqlDbType.NVarChar, "Operatorid", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@Operatetime", Global.System.Data.SqlDbType.DateTime, "Operatetime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [dbo].[ArcCars] SET [CarID] = @CarID, [trademark] = @trademark, [ContactPerson] = @ContactPerson, [Inc] = @Inc, [Phone] = @Phone, [GoodsID] = @GoodsID, [MaxNum] = @MaxNum, [Remark] = @Remark, [State] = @State, [Operatorid] = @Operatorid, [Operatetime] = @Operatetime WHERE [CarID] = @Original_CarID")
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@CarID", Global.System.Data.SqlDbType.NVarChar, "CarID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@trademark", Global.System.Data.SqlDbType.NVarChar, "trademark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@ContactPerson", Global.System.Data.SqlDbType.NVarChar, "ContactPerson", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Inc", Global.System.Data.SqlDbType.NVarChar, "Inc", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Phone", Global.System.Data.SqlDbType.NVarChar, "Phone", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@GoodsID", Global.System.Data.SqlDbType.NVarChar, "GoodsID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@MaxNum", Global.System.Data.SqlDbType.Real, "MaxNum", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Remark", Global.System.Data.SqlDbType.NVarChar, "Remark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@State", Global.System.Data.SqlDbType.TinyInt, "State", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Operatorid", Global.System.Data.SqlDbType.NVarChar, "Operatorid", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Operatetime", Global.System.Data.SqlDbType.DateTime, "Operatetime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Original_CarID", Global.System.Data.SqlDbType.NVarChar, "CarID", Global.System.Data.DataRowVersion.Original))
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [dbo].[ArcCars] WHERE [CarID] = @Original_CarID")
            Me._adapter.DeleteCommand.Parameters.Add(createParameter("@Original_CarID", Global.System.Data.SqlDbType.NVarChar, "CarID", Global.System.Data.DataRowVersion.Original))
            Me.setCommandConnection()
        End Sub

        Private Function fillBy(ByVal dataTable As Car.ArcCarsDataTable, pWhere As String, ParamArray pParameters() As Global.System.Data.SqlClient.SqlParameter) As Integer
            Me.Adapter.SelectCommand.CommandText = selectSql & pWhere
            Me.Adapter.SelectCommand.Parameters.Clear()
            Me.Adapter.SelectCommand.Parameters.AddRange(pParameters)
            If (Me.ClearBeforeFill = True) Then dataTable.Clear()
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function Fill(ByVal dataTable As Car.ArcCarsDataTable) As Integer
            Return fillBy(dataTable, "")
        End Function

        Public Overridable Function FillByState(ByVal dataTable As Car.ArcCarsDataTable, ByVal State As Integer) As Integer
            Return fillBy(dataTable, " WHERE ([State] = @State)", New Global.System.Data.SqlClient.SqlParameter("@State", State))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As Car.ArcCarsDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As Global.System.Data.DataTable) As Integer
            If dataTable Is Nothing Then Return 0
            Return Me.Adapter.Update(dataTable)
        End Function

    End Class
End Namespace
