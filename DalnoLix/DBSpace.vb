' Tracks database size against a stored limit. init reads the limit from the local register
' (default 8000) and the current size from sp_spaceused. When the limit is reached it shows the
' space dialog in its restricted mode before startup continues. shrinkDatabase and saveMaxSize let
' callers act on the size or change the limit.
Imports System.Data.SqlClient

Public Class DBSpace
    Implements IArm
    Public mCurrentSize As Double
    Public mMaxSize As Double
    Public Function init() As Boolean Implements IArm.init
        mMaxSize = Convert.ToDouble(mBase.mLocalRegister.getValue("mMaxSize", 8000.0R))
        mCurrentSize = getDatabaseSize()

        ' init still returns True after the dialog, so reaching the limit does not stop startup
        ' here.
        If mCurrentSize >= mMaxSize Then
            Dim lForm As New FrmDatabaseSpace
            lForm.disableAuthority()
            lForm.ShowDialog()
            lForm.Close()
            lForm.Dispose()
        End If
        Return True
    End Function
    Public Function getDatabaseSize() As Double
        Using lConnection As SqlConnection = mBase.connection
            lConnection.Open()
            Dim lCommand As SqlClient.SqlCommand = lConnection.CreateCommand
            lCommand.CommandType = CommandType.StoredProcedure
            lCommand.CommandText = "sp_spaceused"
            Dim myAdapter As SqlClient.SqlDataAdapter
            myAdapter = New SqlClient.SqlDataAdapter(lCommand)
            Dim tData As New DataSet
            Try
                myAdapter.Fill(tData)
                Dim m_xmld As Xml.XmlDocument
                Dim m_nodelist As Xml.XmlNodeList
                Dim m_node As Xml.XmlNode
                m_xmld = New Xml.XmlDocument()
                ' The result set is read through its XML form. The first database_size element
                ' holds text such as "120.50 MB", and Val reads the leading number, 120.50, so
                ' sizes and the limit are in megabytes.
                m_xmld.LoadXml(tData.GetXml)
                m_nodelist = m_xmld.GetElementsByTagName("database_size")
                If m_nodelist IsNot Nothing AndAlso m_nodelist.Count > 0 Then
                    m_node = m_nodelist(0)
                    Return Val(m_node.InnerText)
                Else
                    Return 0
                End If
            Catch ex As Exception
                ' Any failure while reading the result gives 0, which stays under any positive
                ' limit. A failure to open the connection is not caught and reaches the caller.
                Return 0
            End Try
        End Using
    End Function
    Public Sub saveMaxSize(pValue As Double)
        mMaxSize = pValue
        With mBase.mLocalRegister
            ' Persisted so that the next init reads the new limit.
            .setValue("mMaxSize", pValue)
        End With
    End Sub
    Public Function shrinkDatabase() As String
        Using lConnection As SqlConnection = mBase.connection
            lConnection.Open()
            Dim lCommand As SqlClient.SqlCommand = lConnection.CreateCommand
            lCommand.CommandType = CommandType.Text
            ' Shrinks the current database. A timeout of 0 removes the command time limit, since
            ' shrinking can run long. Returns an empty string on success or the error message; the
            ' busy-end event fires either way.
            lCommand.CommandText = "DBCC SHRINKDATABASE (0)"
            lCommand.CommandTimeout = 0
            Try
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemBusyBegin, "开始收缩数据库")
                lCommand.ExecuteNonQuery()
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            Finally
                mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.systemBusyEnd, "收缩数据库完成")
            End Try
        End Using
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请在以上 Dispose(disposing As Boolean)中输入清理代码。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
