' Maps a LINQ to SQL DataContext onto the database named in the attribute and exposes one table,
' LBase_Tank. The constructors differ only in where the connection comes from and whether the
' shared attribute mapping or a caller-supplied MappingSource is used.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<System.Data.Linq.Mapping.DatabaseAttribute(Name:="pc_test")>  _
Public Class LBase_TankDataContext
	Inherits System.Data.Linq.DataContext
	
	''' <summary>
	''' Shared by every instance, so the table mapping is read from attributes on the entity types.
	''' </summary>
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource
	
	Public Sub New()
		MyBase.New(My.MySettings.Default.MMS_UniteConnectionString, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	Public ReadOnly Property LBase_Tank() As System.Data.Linq.Table(Of LBase_Tank)
		Get
			Return Me.GetTable(Of LBase_Tank)()
		End Get
	End Property
End Class
