Namespace DSTimerTableAdapters

    ''' <summary>
    ''' TableAdapter of DSTimer.Config_Timer on SQL Server (System.Data.SqlClient).
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class Config_TimerTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        Private _clearBeforeFill As Boolean = True

        Private Const selectSql As String = "SELECT [fGID], [fObjGID], [fModule], [fTimerType], [fCaption], [fRemark], [fTimer], [fCreator], [fCreateTime], [fUpdator], [fUpdateTime], [fStamp], [fStatus], [fOne], [fOneTime], [fLastTime], [fCustomData] FROM [dbo].[Config_Timer]"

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
            tableMapping.DataSetTable = "Config_Timer"
            tableMapping.ColumnMappings.Add("fGID", "fGID")
            tableMapping.ColumnMappings.Add("fObjGID", "fObjGID")
            tableMapping.ColumnMappings.Add("fModule", "fModule")
            tableMapping.ColumnMappings.Add("fTimerType", "fTimerType")
            tableMapping.ColumnMappings.Add("fCaption", "fCaption")
            tableMapping.ColumnMappings.Add("fRemark", "fRemark")
            tableMapping.ColumnMappings.Add("fTimer", "fTimer")
            tableMapping.ColumnMappings.Add("fCreator", "fCreator")
            tableMapping.ColumnMappings.Add("fCreateTime", "fCreateTime")
            tableMapping.ColumnMappings.Add("fUpdator", "fUpdator")
            tableMapping.ColumnMappings.Add("fUpdateTime", "fUpdateTime")
            tableMapping.ColumnMappings.Add("fStamp", "fStamp")
            tableMapping.ColumnMappings.Add("fStatus", "fStatus")
            tableMapping.ColumnMappings.Add("fOne", "fOne")
            tableMapping.ColumnMappings.Add("fOneTime", "fOneTime")
            tableMapping.ColumnMappings.Add("fLastTime", "fLastTime")
            tableMapping.ColumnMappings.Add("fCustomData", "fCustomData")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand(selectSql)
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [dbo].[Config_Timer] ([fGID], [fObjGID], [fModule], [fTimerType], [fCaption], [fRemark], [fTimer], [fCreator], [fCreateTime], [fUpdator], [fUpdateTime], [fStatus], [fOne], [fOneTime], [fLastTime], [fCustomData]) VALUES (@fGID, @fObjGID, @fModule, @fTimerType, @fCaption, @fRemark, @fTimer, @fCreator, @fCreateTime, @fUpdator, @fUpdateTime, @fStatus, @fOne, @fOneTime, @fLastTime, @fCustomData)")
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fGID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fObjGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fObjGID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fModule", Global.System.Data.SqlDbType.Int, "fModule", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fTimerType", Global.System.Data.SqlDbType.Int, "fTimerType", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fCaption", Global.System.Data.SqlDbType.NVarChar, "fCaption", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fRemark", Global.System.Data.SqlDbType.NVarChar, "fRemark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fTimer", Global.System.Data.SqlDbType.NVarChar, "fTimer", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fCreator", Global.System.Data.SqlDbType.NVarChar, "fCreator", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fCreateTime", Global.System.Data.SqlDbType.DateTime, "fCreateTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fUpdator", Global.System.Data.SqlDbType.NVarChar, "fUpdator", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fUpdateTime", Global.System.Data.SqlDbType.DateTime, "fUpdateTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fStatus", Global.System.Data.SqlDbType.Int, "fStatus", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fOne", Global.System.Data.SqlDbType.Bit, "fOne", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fOneTime", Global.System.Data.SqlDbType.DateTime, "fOneTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fLastTime", Global.System.Data.SqlDbType.DateTime, "fLastTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.InsertCommand.Parameters.Add(createParameter("@fCustomData", Global.System.Data.SqlDbType.NVarChar, "fCustomData", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [dbo].[Config_Timer] SET [fGID] = @fGID, [fObjGID] = @fObjGID, [fModule] = @fModule, [fTimerType] = @fTimerType, [fCaption] = @fCaption, [fRemark] = @fRemark, [fTimer] = @fTimer, [fCreator] = @fCreator, [fCreateTime] = @fCreateTime, [fUpdator] = @fUpdator, [fUpdateTime] = @fUpdateTime, [fStatus] = @fStatus, [fOne] = @fOne, [fOneTime] = @fOneTime, [fLastTime] = @fLastTime, [fCustomData] = @fCustomData WHERE [fGID] = @Original_fGID")
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fGID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fObjGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fObjGID", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fModule", Global.System.Data.SqlDbType.Int, "fModule", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fTimerType", Global.System.Data.SqlDbType.Int, "fTimerType", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fCaption", Global.System.Data.SqlDbType.NVarChar, "fCaption", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fRemark", Global.System.Data.SqlDbType.NVarChar, "fRemark", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fTimer", Global.System.Data.SqlDbType.NVarChar, "fTimer", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fCreator", Global.System.Data.SqlDbType.NVarChar, "fCreator", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fCreateTime", Global.System.Data.SqlDbType.DateTime, "fCreateTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fUpdator", Global.System.Data.SqlDbType.NVarChar, "fUpdator", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fUpdateTime", Global.System.Data.SqlDbType.DateTime, "fUpdateTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fStatus", Global.System.Data.SqlDbType.Int, "fStatus", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fOne", Global.System.Data.SqlDbType.Bit, "fOne", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fOneTime", Global.System.Data.SqlDbType.DateTime, "fOneTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fLastTime", Global.System.Data.SqlDbType.DateTime, "fLastTime", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@fCustomData", Global.System.Data.SqlDbType.NVarChar, "fCustomData", Global.System.Data.DataRowVersion.Current))
            Me._adapter.UpdateCommand.Parameters.Add(createParameter("@Original_fGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fGID", Global.System.Data.DataRowVersion.Original))
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [dbo].[Config_Timer] WHERE [fGID] = @Original_fGID")
            Me._adapter.DeleteCommand.Parameters.Add(createParameter("@Original_fGID", Global.System.Data.SqlDbType.UniqueIdentifier, "fGID", Global.System.Data.DataRowVersion.Original))
            Me.setCommandConnection()
        End Sub

        Private Function fillBy(ByVal dataTable As DSTimer.Config_TimerDataTable, pWhere As String, ParamArray pParameters() As Global.System.Data.SqlClient.SqlParameter) As Integer
            Me.Adapter.SelectCommand.CommandText = selectSql & pWhere
            Me.Adapter.SelectCommand.Parameters.Clear()
            Me.Adapter.SelectCommand.Parameters.AddRange(pParameters)
            If (Me.ClearBeforeFill = True) Then dataTable.Clear()
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function FillModuleTimer(ByVal dataTable As DSTimer.Config_TimerDataTable, ByVal fModule As Integer) As Integer
            Return fillBy(dataTable, " WHERE ([fModule] = @fModule) AND ([fOne] = 0)", New Global.System.Data.SqlClient.SqlParameter("@fModule", fModule))
        End Function

        Public Overridable Function fillOneTimer(ByVal dataTable As DSTimer.Config_TimerDataTable, ByVal fTime As Date, ByVal fModule As Integer) As Integer
            Return fillBy(dataTable, " WHERE ([fModule] = @fModule) AND ([fOne] = 1) AND ([fStatus] = 1) AND ([fCreateTime] <= @fTime)", New Global.System.Data.SqlClient.SqlParameter("@fTime", fTime), New Global.System.Data.SqlClient.SqlParameter("@fModule", fModule))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As DSTimer.Config_TimerDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As Global.System.Data.DataTable) As Integer
            If dataTable Is Nothing Then Return 0
            Return Me.Adapter.Update(dataTable)
        End Function

        ''' <summary>
        ''' Inserts one row inside the caller's transaction and accepts it in its table.
        ''' </summary>
        Public Overridable Function Insert(ByVal dataRow As Global.System.Data.DataRow, ByVal pTrans As Global.System.Data.SqlClient.SqlTransaction) As Integer
            Dim lCommand As Global.System.Data.SqlClient.SqlCommand = Me.Adapter.InsertCommand
            lCommand.Connection = pTrans.Connection
            lCommand.Transaction = pTrans
            Try
                For Each lParameter As Global.System.Data.SqlClient.SqlParameter In lCommand.Parameters
                    lParameter.Value = dataRow(lParameter.SourceColumn)
                Next
                Dim lCount As Integer = lCommand.ExecuteNonQuery()
                dataRow.AcceptChanges()
                Return lCount
            Finally
                lCommand.Transaction = Nothing
                lCommand.Connection = Me.Connection
            End Try
        End Function

    End Class
End Namespace
