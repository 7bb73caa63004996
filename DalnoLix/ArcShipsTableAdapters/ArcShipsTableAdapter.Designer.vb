Namespace ArcShipsTableAdapters

    ''' <summary>
    ''' TableAdapter of ArcShips.ArcShips on SQL Server (System.Data.SqlClient).
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class ArcShipsTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        Private _clearBeforeFill As Boolean = True

        Private Const selectSql As String = "SELECT [ShipID], [AllTonnage], [GoodsTonnage], [Tonnage], [FldType], [FldLength], [FldWidth], [WaterHeight], [PaiLian], [Speed], [Timeslice], [Captain], [CaptainMT], [Boss], [BossName], [BossPhone], [BossMT], [FldClass], [Remark], [Operatorid], [Operatetime], [State] FROM [dbo].[ArcShips]"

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
            tableMapping.DataSetTable = "ArcShips"
            tableMapping.ColumnMappings.Add("ShipID", "ShipID")
            tableMapping.ColumnMappings.Add("AllTonnage", "AllTonnage")
            tableMapping.ColumnMappings.Add("GoodsTonnage", "GoodsTonnage")
            tableMapping.ColumnMappings.Add("Tonnage", "Tonnage")
            tableMapping.ColumnMappings.Add("FldType", "FldType")
            tableMapping.ColumnMappings.Add("FldLength", "FldLength")
            tableMapping.ColumnMappings.Add("FldWidth", "FldWidth")
            tableMapping.ColumnMappings.Add("WaterHeight", "WaterHeight")
            tableMapping.ColumnMappings.Add("PaiLian", "PaiLian")
            tableMapping.ColumnMappings.Add("Speed", "Speed")
            tableMapping.ColumnMappings.Add("Timeslice", "Timeslice")
            tableMapping.ColumnMappings.Add("Captain", "Captain")
            tableMapping.ColumnMappings.Add("CaptainMT", "CaptainMT")
            tableMapping.ColumnMappings.Add("Boss", "Boss")
            tableMapping.ColumnMappings.Add("BossName", "BossName")
            tableMapping.ColumnMappings.Add("BossPhone", "BossPhone")
            tableMapping.ColumnMappings.Add("BossMT", "BossMT")
            tableMapping.ColumnMappings.Add("FldClass", "FldClass")
            tableMapping.ColumnMappings.Add("Remark", "Remark")
            tableMapping.ColumnMappings.Add("Operatorid", "Operatorid")
            tableMapping.ColumnMappings.Add("Operatetime", "Operatetime")
            tableMapping.ColumnMappings.Add("State", "State")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand(selectSql)
            Me.setCommandConnection()
        End Sub

        Private Function fillBy(ByVal dataTable As ArcShips.ArcShipsDataTable, pWhere As String, ParamArray pParameters() As Global.System.Data.SqlClient.SqlParameter) As Integer
            Me.Adapter.SelectCommand.CommandText = selectSql & pWhere
            Me.Adapter.SelectCommand.Parameters.Clear()
            Me.Adapter.SelectCommand.Parameters.AddRange(pParameters)
            If (Me.ClearBeforeFill = True) Then dataTable.Clear()
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function GetShipDataByState(ByVal State As Integer) As ArcShips.ArcShipsDataTable
            Dim dataTable As New ArcShips.ArcShipsDataTable()
            fillBy(dataTable, " WHERE ([State] = @State)", New Global.System.Data.SqlClient.SqlParameter("@State", State))
            Return dataTable
        End Function

    End Class
End Namespace
