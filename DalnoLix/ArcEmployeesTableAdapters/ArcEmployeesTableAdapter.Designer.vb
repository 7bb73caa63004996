Namespace ArcEmployeesTableAdapters

    ''' <summary>
    ''' TableAdapter of ArcEmployees.ArcEmployees on SQL Server (System.Data.SqlClient).
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class ArcEmployeesTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        Private _clearBeforeFill As Boolean = True

        Private Const selectSql As String = "SELECT [EmployeeName], [Sex], [Birthday], [HomeAddress], [ContactAddress], [Telno], [Postcode], [Email], [IdcardNO], [ComeinTime], [DeptID], [Duty], [EduLevel], [Remark], [OperatorID], [OperateTime], [fUserGID] FROM [dbo].[ArcEmployees]"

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
            tableMapping.DataSetTable = "ArcEmployees"
            tableMapping.ColumnMappings.Add("EmployeeName", "EmployeeName")
            tableMapping.ColumnMappings.Add("Sex", "Sex")
            tableMapping.ColumnMappings.Add("Birthday", "Birthday")
            tableMapping.ColumnMappings.Add("HomeAddress", "HomeAddress")
            tableMapping.ColumnMappings.Add("ContactAddress", "ContactAddress")
            tableMapping.ColumnMappings.Add("Telno", "Telno")
            tableMapping.ColumnMappings.Add("Postcode", "Postcode")
            tableMapping.ColumnMappings.Add("Email", "Email")
            tableMapping.ColumnMappings.Add("IdcardNO", "IdcardNO")
            tableMapping.ColumnMappings.Add("ComeinTime", "ComeinTime")
            tableMapping.ColumnMappings.Add("DeptID", "DeptID")
            tableMapping.ColumnMappings.Add("Duty", "Duty")
            tableMapping.ColumnMappings.Add("EduLevel", "EduLevel")
            tableMapping.ColumnMappings.Add("Remark", "Remark")
            tableMapping.ColumnMappings.Add("OperatorID", "OperatorID")
            tableMapping.ColumnMappings.Add("OperateTime", "OperateTime")
            tableMapping.ColumnMappings.Add("fUserGID", "fUserGID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand(selectSql)
            Me.setCommandConnection()
        End Sub

        Private Function fillBy(ByVal dataTable As ArcEmployees.ArcEmployeesDataTable, pWhere As String, ParamArray pParameters() As Global.System.Data.SqlClient.SqlParameter) As Integer
            Me.Adapter.SelectCommand.CommandText = selectSql & pWhere
            Me.Adapter.SelectCommand.Parameters.Clear()
            Me.Adapter.SelectCommand.Parameters.AddRange(pParameters)
            If (Me.ClearBeforeFill = True) Then dataTable.Clear()
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function GetEmployeesDataByState(ByVal State As Integer) As ArcEmployees.ArcEmployeesDataTable
            Dim dataTable As New ArcEmployees.ArcEmployeesDataTable()
            fillBy(dataTable, " WHERE ([State] = @State)", New Global.System.Data.SqlClient.SqlParameter("@State", State))
            Return dataTable
        End Function

    End Class
End Namespace
