Imports System.Linq.Expressions

<System.Data.Linq.Mapping.DatabaseAttribute(Name:="pc_test")>  _
Partial Public Class LGaugeAccessRecordsetDataContext
	Inherits System.Data.Linq.DataContext
	
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New System.Data.Linq.Mapping.AttributeMappingSource
	
  #Region "Extensibility Method Definitions"
  Partial Private Sub OnCreated()
  End Sub
  #End Region
	
	Public Sub New()
		MyBase.New(My.MySettings.Default.MMS_UniteConnectionString, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
		OnCreated
	End Sub
	
	Public ReadOnly Property LTM_GaugeAccessRecordset() As System.Data.Linq.Table(Of LTM_GaugeAccessRecordset)
		Get
			Return Me.GetTable(Of LTM_GaugeAccessRecordset)
		End Get
	End Property
	
	Public ReadOnly property LData_Tank_History() As System.Data.Linq.Table(Of LData_Tank_History)
	    Get
	        Return Me.GetTable(Of LData_Tank_History)
	    End Get        
       End Property
       
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TM_GaugeAccessRecordset")>  _
Partial Public Class LTM_GaugeAccessRecordset
       Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _fGID As System.Guid
	
	Private _fType As Integer
	
	Private _fCommand As String
	
	Private _fTankGID As System.Guid
	
	Private _fGaugeGID As System.Guid
	
	Private _fBeginTime As Date
	
	Private _fEndTime As Date
	
	Private _fUser As String
	
	Private _fHandAccess As Boolean
	
	Private _fRemark As String
	
	Private _fResult As String
	
	Private _fHistoryGID As System.Nullable(Of System.Guid)
	
       Partial Private Sub OnfGIDChanging(ByVal value As Guid)
       End Sub
       Partial Private Sub OnfGIDChanged()
       End Sub
       Partial Private Sub OnfTypeChanging(ByVal value As Integer)
       End Sub
       Partial Private Sub OnfTypeChanged()
       End Sub
       Partial Private Sub OnfCommandChanging(ByVal value As String)
       End Sub
       Partial Private Sub OnfCommandChanged()
       End Sub
       Partial Private Sub OnfTankGIDChanging(ByVal value As Guid)
       End Sub
       Partial Private Sub OnfTankGIDChanged()
       End Sub
       Partial Private Sub OnfGaugeGIDChanging(ByVal value As Guid)
       End Sub
       Partial Private Sub OnfGaugeGIDChanged()
       End Sub
       Partial Private Sub OnfBeginTimeChanging(ByVal value As Date)
       End Sub
       Partial Private Sub OnfBeginTimeChanged()
       End Sub
       Partial Private Sub OnfEndTimeChanging(ByVal value As Date)
       End Sub
       Partial Private Sub OnfEndTimeChanged()
       End Sub
       Partial Private Sub OnfUserChanging(ByVal value As String)
       End Sub
       Partial Private Sub OnfUserChanged()
       End Sub
       Partial Private Sub OnfHandAccessChanging(ByVal value As Boolean)
       End Sub
       Partial Private Sub OnfHandAccessChanged()
       End Sub
       Partial Private Sub OnfRemarkChanging(ByVal value As String)
       End Sub
       Partial Private Sub OnfRemarkChanged()
       End Sub
       Partial Private Sub OnfResultChanging(ByVal value As String)
       End Sub
       Partial Private Sub OnfResultChanged()
       End Sub
       Partial Private Sub OnfHistoryGIDChanging(ByVal value As System.Nullable(Of Guid))
       End Sub
       Partial Private Sub OnfHistoryGIDChanged()
       End Sub
   	
	Public Sub New()
		MyBase.New
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=true)>  _
	Public Property fGID() As System.Guid
		Get
			Return Me._fGID
		End Get
		Set
			If ((Me._fGID = value)  _
						= false) Then
				Me.OnfGIDChanging(value)
				Me.SendPropertyChanging
				Me._fGID = value
				Me.SendPropertyChanged("fGID")
				Me.OnfGIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fType", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fType() As Integer
		Get
			Return Me._fType
		End Get
		Set
			If ((Me._fType = value)  _
						= false) Then
				Me.OnfTypeChanging(value)
				Me.SendPropertyChanging
				Me._fType = value
				Me.SendPropertyChanged("fType")
				Me.OnfTypeChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fCommand", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fCommand() As String
		Get
			Return Me._fCommand
		End Get
		Set
			If (String.Equals(Me._fCommand, value) = false) Then
				Me.OnfCommandChanging(value)
				Me.SendPropertyChanging
				Me._fCommand = value
				Me.SendPropertyChanged("fCommand")
				Me.OnfCommandChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fTankGID() As System.Guid
		Get
			Return Me._fTankGID
		End Get
		Set
			If ((Me._fTankGID = value)  _
						= false) Then
				Me.OnfTankGIDChanging(value)
				Me.SendPropertyChanging
				Me._fTankGID = value
				Me.SendPropertyChanged("fTankGID")
				Me.OnfTankGIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGaugeGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fGaugeGID() As System.Guid
		Get
			Return Me._fGaugeGID
		End Get
		Set
			If ((Me._fGaugeGID = value)  _
						= false) Then
				Me.OnfGaugeGIDChanging(value)
				Me.SendPropertyChanging
				Me._fGaugeGID = value
				Me.SendPropertyChanged("fGaugeGID")
				Me.OnfGaugeGIDChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fBeginTime", DbType:="DateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fBeginTime() As Date
		Get
			Return Me._fBeginTime
		End Get
		Set
			If ((Me._fBeginTime = value)  _
						= false) Then
				Me.OnfBeginTimeChanging(value)
				Me.SendPropertyChanging
				Me._fBeginTime = value
				Me.SendPropertyChanged("fBeginTime")
				Me.OnfBeginTimeChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fEndTime", DbType:="DateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fEndTime() As Date
		Get
			Return Me._fEndTime
		End Get
		Set
			If ((Me._fEndTime = value)  _
						= false) Then
				Me.OnfEndTimeChanging(value)
				Me.SendPropertyChanging
				Me._fEndTime = value
				Me.SendPropertyChanged("fEndTime")
				Me.OnfEndTimeChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fUser", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fUser() As String
		Get
			Return Me._fUser
		End Get
		Set
			If (String.Equals(Me._fUser, value) = false) Then
				Me.OnfUserChanging(value)
				Me.SendPropertyChanging
				Me._fUser = value
				Me.SendPropertyChanged("fUser")
				Me.OnfUserChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHandAccess", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fHandAccess() As Boolean
		Get
			Return Me._fHandAccess
		End Get
		Set
			If ((Me._fHandAccess = value)  _
						= false) Then
				Me.OnfHandAccessChanging(value)
				Me.SendPropertyChanging
				Me._fHandAccess = value
				Me.SendPropertyChanged("fHandAccess")
				Me.OnfHandAccessChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fRemark", DbType:="NVarChar(250) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fRemark() As String
		Get
			Return Me._fRemark
		End Get
		Set
			If (String.Equals(Me._fRemark, value) = false) Then
				Me.OnfRemarkChanging(value)
				Me.SendPropertyChanging
				Me._fRemark = value
				Me.SendPropertyChanged("fRemark")
				Me.OnfRemarkChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fResult", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fResult() As String
		Get
			Return Me._fResult
		End Get
		Set
			If (String.Equals(Me._fResult, value) = false) Then
				Me.OnfResultChanging(value)
				Me.SendPropertyChanging
				Me._fResult = value
				Me.SendPropertyChanged("fResult")
				Me.OnfResultChanged
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHistoryGID", DbType:="UniqueIdentifier", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fHistoryGID() As System.Nullable(Of System.Guid)
		Get
			Return Me._fHistoryGID
		End Get
		Set
			If (Me._fHistoryGID.Equals(value) = false) Then
				Me.OnfHistoryGIDChanging(value)
				Me.SendPropertyChanging
				Me._fHistoryGID = value
				Me.SendPropertyChanged("fHistoryGID")
				Me.OnfHistoryGIDChanged
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
   
