' Maps each row of dbo.Data_Tank_History to one LINQ to SQL entity whose public properties mirror
' the table's columns, each column backed by its own private field. When rows are loaded, the
' DataContext writes straight into the fields named by each ColumnAttribute's Storage, while
' application code goes through the property setters. Every setter does the same steps in order:
' return if the new value equals the stored one, raise PropertyChanging, assign the field, then
' raise PropertyChanged with the property's name. This way the change tracker and any data binding
' see each real edit and ignore no-op assignments. fGID is the primary key, and every other column
' is marked UpdateCheck.Never, so only the key takes part in optimistic concurrency checks.
Imports System.Data
Imports System.Data.SqlClient
Imports DalnoLix.Base
Imports System.Runtime.CompilerServices
''' <summary>
''' Binds the class to the schema-qualified table dbo.Data_Tank_History. Column names default to the
''' property names; only Level gives an explicit Name, so renaming any other property also renames
''' the column LINQ to SQL expects.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Data_Tank_History")> _
Public Class LData_Tank_History
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared, immutable instance serves every PropertyChanging notification, so no object is
    ''' allocated per edit. Its property name is empty, so a PropertyChanging subscriber learns that
    ''' this entity is about to change but not which member. LINQ to SQL needs only that much to
    ''' snapshot the entity's original values before the first write.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' The backing fields are the Storage targets of the ColumnAttributes. LINQ to SQL fills them
    ''' directly when it materializes a row, so loading runs no setter and raises no event. Code
    ''' inside this class that writes a field directly also bypasses change tracking, so edits must
    ''' go through the properties to be saved.
    ''' </summary>
    Private _fGID As System.Guid
    
    ''' <summary>
    ''' A new instance holds Date.MinValue (year 1), which is below the lowest value a SQL Server
    ''' DateTime column accepts. This field and _LocalTime must therefore be assigned before an
    ''' inserted row is submitted, or the insert fails with a date overflow.
    ''' </summary>
    Private _fSaveTime As Date
    
    Private _fTankGID As System.Guid
    
    ''' <summary>
    ''' String fields start as Nothing, but their mapped columns are NOT NULL and declared CanBeNull
    ''' false. A new row needs every string property assigned, if only to an empty string, before it
    ''' is inserted.
    ''' </summary>
    Private _TankName As String
    
    Private _fGroup As String
    
    ''' <summary>
    ''' Integer fields map to SQL Int columns. The two types share the same 32-bit signed range, so
    ''' no value can overflow on the way to or from the database.
    ''' </summary>
    Private _fGaugeAddress As Integer
    
    Private _fGaugeStatus As String
    
    Private _ProductName As String
    
    Private _LocalTime As Date
    
    ''' <summary>
    ''' Double fields map to SQL float columns, which hold the same 8-byte floating-point values. A
    ''' reading round-trips without rounding, and a new instance stores 0 for any value that is
    ''' never assigned.
    ''' </summary>
    Private _Level As Double
    
    Private _LevelStatus As String
    
    Private _DisplacerLevel As Integer
    
    Private _WaterLevel As Double
    
    Private _WaterStatus As String
    
    Private _Temperature As Double
    
    Private _TempStatus As String
    
    Private _GasAverageTemp As Double
    
    Private _ProductAverageTemp As Double
    
    Private _TC As Double
    
    Private _Tambient As Double
    
    Private _CTSh As Double
    
    Private _TrefShell As Double
    
    Private _VapourTemp As Double
    
    Private _VapourTempStatus As String
    
    Private _ObsTemperature As Double
    
    Private _Tref As Double
    
    Private _ObsDensity As Double
    
    Private _ObsDensityStatus As String
    
    Private _RefDensity As Double
    
    Private _RefDensityStatus As String
    
    Private _CurrentDensity As Double
    
    Private _HIMSDensity As Double
    
    Private _VCF As Double
    
    Private _AvaiableRoom As Double
    
    Private _AvaiableProduct As Double
    
    Private _GTOV As Double
    
    Private _TOV As Double
    
    Private _TOVStatus As String
    
    Private _GOV As Double
    
    Private _GOVStatus As String
    
    Private _GSV As Double
    
    Private _GSVStatus As String
    
    Private _NSV As Double
    
    Private _NSVStatus As String
    
    Private _fVapourToLiquidVolumn As Double
    
    Private _TGSV As Double
    
    Private _TGSVStatus As String
    
    Private _MassInAir As Double
    
    Private _MandatoryMass As Double
    
    Private _MassInAirStatus As String
    
    Private _TotalMass As Double
    
    Private _TotalMassStatus As String
    
    Private _MassCorrection As Double
    
    Private _WaterVolume As Double
    
    Private _HYCorrectionVol As Double
    
    Private _Flow As Double
    
    Private _TimeToFillEmpty As String
    
    Private _TrensStatus As Integer
    
    Private _fVapourPres As Double
    
    Private _fVapourPresStatus As String
    
    Private _fProductIndex As Integer
    
    Private _fAlertStatus As String
    
    ''' <summary>
    ''' A Boolean field maps to a Bit column, so False is stored as 0 and True as 1. A new instance
    ''' records False until the property is set.
    ''' </summary>
    Private _fDisconnection As Boolean
    
    Private _fMeasureDensity As Double
    
    Private _fMeasureDensityStatus As String
    
    Private _fServoDensity As Double
    
    Private _fHandObsDensity As Double
    
    Private _fHandObsTem As Double
    
    ''' <summary>
    ''' The two Nullable(Of Date) fields are the only members that may hold Nothing, which is stored
    ''' as SQL NULL. Their Nothing default means a new row can be inserted without a value for these
    ''' columns, unlike the plain Date fields.
    ''' </summary>
    Private _fServoMeasureTime As System.Nullable(Of Date)
    
    Private _fObsDensityTime As System.Nullable(Of Date)
    
    ''' <summary>
    ''' The parameterless constructor is what LINQ to SQL calls before it fills the fields of a
    ''' loaded row. It sets no defaults of its own, so each field starts at its type's default
    ''' value.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' As the primary key, fGID identifies the row in the DataContext's identity map and in the
    ''' WHERE clause of generated UPDATE and DELETE statements. Two instances with the same fGID in
    ''' one context resolve to the same tracked object.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGID", DbType:="UniqueIdentifier NOT NULL", IsPrimaryKey:=true)>  _
    Public Property fGID() As System.Guid
        Get
            Return Me._fGID
        End Get
        Set
            ' Guid equality compares all 16 bytes. Assigning a Guid equal to the stored one, even
            ' as a separate instance parsed from the same text, raises no events.
            If ((Me._fGID = value)  _
                        = false) Then
                ' PropertyChanging must fire before the field changes. The tracker copies the
                ' entity's original values on that notification, and it would capture the new
                ' value instead if the assignment came first.
                Me.SendPropertyChanging
                Me._fGID = value
                ' The literal must match the property name exactly, because binding engines
                ' refresh by name. If the property is renamed and this string is not, bound
                ' controls keep showing the stale value.
                Me.SendPropertyChanged("fGID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' UpdateCheck.Never keeps this column out of the WHERE clause of generated UPDATE and DELETE
    ''' statements. A concurrent change to it by another writer is therefore not detected when this
    ''' row is saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fSaveTime", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fSaveTime() As Date
        Get
            Return Me._fSaveTime
        End Get
        Set
            ' Date equality compares ticks only and ignores Kind. A Utc value and a Local value
            ' with the same ticks count as equal, so switching Kind alone raises no event and is
            ' not saved.
            If ((Me._fSaveTime = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fSaveTime = value
                Me.SendPropertyChanged("fSaveTime")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' fTankGID is stored as a plain Guid column. No association is declared in this class, so
    ''' loading a history row does not load any related entity, and setting this value is not
    ''' checked against another table on the client side.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fTankGID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fTankGID() As System.Guid
        Get
            Return Me._fTankGID
        End Get
        Set
            If ((Me._fTankGID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fTankGID = value
                Me.SendPropertyChanged("fTankGID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The column is NVarChar(50) and declared non-null. A longer string is not trimmed here; the
    ''' database rejects it when changes are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TankName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TankName() As String
        Get
            Return Me._TankName
        End Get
        Set
            ' Shared String.Equals compares ordinally and case-sensitively, and it accepts Nothing
            ' on either side. Changing "ok" to "OK" raises both events, as does changing Nothing
            ' to an empty string, because Nothing and "" are not equal here.
            If (String.Equals(Me._TankName, value) = false) Then
                Me.SendPropertyChanging
                Me._TankName = value
                Me.SendPropertyChanged("TankName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' fGroup allows up to 150 characters, three times the width of the other NVarChar(50) columns
    ''' in this table, but it is still non-null.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGroup", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fGroup() As String
        Get
            Return Me._fGroup
        End Get
        Set
            If (String.Equals(Me._fGroup, value) = false) Then
                Me.SendPropertyChanging
                Me._fGroup = value
                Me.SendPropertyChanged("fGroup")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The gauge address is stored as a whole number, and equality is exact. Reassigning the same
    ''' integer never marks the entity dirty.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGaugeAddress", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fGaugeAddress() As Integer
        Get
            Return Me._fGaugeAddress
        End Get
        Set
            If ((Me._fGaugeAddress = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fGaugeAddress = value
                Me.SendPropertyChanged("fGaugeAddress")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fGaugeStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fGaugeStatus() As String
        Get
            Return Me._fGaugeStatus
        End Get
        Set
            If (String.Equals(Me._fGaugeStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._fGaugeStatus = value
                Me.SendPropertyChanged("fGaugeStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProductName() As String
        Get
            Return Me._ProductName
        End Get
        Set
            If (String.Equals(Me._ProductName, value) = false) Then
                Me.SendPropertyChanging
                Me._ProductName = value
                Me.SendPropertyChanged("ProductName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' LocalTime is a second non-null DateTime column, independent of fSaveTime. Setting one never
    ''' updates the other, so each must be assigned on its own before insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LocalTime", DbType:="DateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property LocalTime() As Date
        Get
            Return Me._LocalTime
        End Get
        Set
            If ((Me._LocalTime = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LocalTime = value
                Me.SendPropertyChanged("LocalTime")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The explicit Name is bracket-quoted so the generated SQL always treats Level as a column
    ''' identifier rather than a keyword. The property name itself stays unbracketed.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Level]", Storage:="_Level", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Level() As Double
        Get
            Return Me._Level
        End Get
        Set
            ' Double equality follows IEEE rules, so NaN never equals itself. Assigning Double.NaN
            ' to a field that already holds NaN still raises both events and marks the entity
            ' changed every time.
            If ((Me._Level = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Level = value
                Me.SendPropertyChanged("Level")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The value columns and their status strings are separate members. Setting Level does not
    ''' touch LevelStatus, so a caller that updates one must set the matching status itself.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LevelStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property LevelStatus() As String
        Get
            Return Me._LevelStatus
        End Get
        Set
            If (String.Equals(Me._LevelStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._LevelStatus = value
                Me.SendPropertyChanged("LevelStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' DisplacerLevel is an Int column, while Level is float. Any fractional part must be handled
    ''' by the caller before assigning here, because the property accepts only whole numbers.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DisplacerLevel", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property DisplacerLevel() As Integer
        Get
            Return Me._DisplacerLevel
        End Get
        Set
            If ((Me._DisplacerLevel = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DisplacerLevel = value
                Me.SendPropertyChanged("DisplacerLevel")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WaterLevel", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property WaterLevel() As Double
        Get
            Return Me._WaterLevel
        End Get
        Set
            ' Floating-point comparison is exact, with no tolerance. Assigning 0.1 + 0.2 (which is
            ' 0.30000000000000004) to a field holding 0.3 counts as a change, raises events, and
            ' is written on the next submit.
            If ((Me._WaterLevel = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._WaterLevel = value
                Me.SendPropertyChanged("WaterLevel")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WaterStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property WaterStatus() As String
        Get
            Return Me._WaterStatus
        End Get
        Set
            If (String.Equals(Me._WaterStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._WaterStatus = value
                Me.SendPropertyChanged("WaterStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Like the other Float columns, Temperature is stored with no unit or range check. Whatever
    ''' Double the caller supplies, including negatives, is persisted as given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Temperature", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Temperature() As Double
        Get
            Return Me._Temperature
        End Get
        Set
            If ((Me._Temperature = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Temperature = value
                Me.SendPropertyChanged("Temperature")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TempStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TempStatus() As String
        Get
            Return Me._TempStatus
        End Get
        Set
            If (String.Equals(Me._TempStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._TempStatus = value
                Me.SendPropertyChanged("TempStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' GasAverageTemp and ProductAverageTemp are separate columns from Temperature. None of these
    ''' setters derives one value from another, so the caller is responsible for keeping them
    ''' consistent.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GasAverageTemp", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GasAverageTemp() As Double
        Get
            Return Me._GasAverageTemp
        End Get
        Set
            If ((Me._GasAverageTemp = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GasAverageTemp = value
                Me.SendPropertyChanged("GasAverageTemp")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductAverageTemp", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProductAverageTemp() As Double
        Get
            Return Me._ProductAverageTemp
        End Get
        Set
            If ((Me._ProductAverageTemp = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ProductAverageTemp = value
                Me.SendPropertyChanged("ProductAverageTemp")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TC has the same shape as the other Float columns: non-null, no concurrency check, and
    ''' exact-equality change detection.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TC", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TC() As Double
        Get
            Return Me._TC
        End Get
        Set
            If ((Me._TC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TC = value
                Me.SendPropertyChanged("TC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Tambient", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Tambient() As Double
        Get
            Return Me._Tambient
        End Get
        Set
            If ((Me._Tambient = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Tambient = value
                Me.SendPropertyChanged("Tambient")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CTSh", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CTSh() As Double
        Get
            Return Me._CTSh
        End Get
        Set
            If ((Me._CTSh = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CTSh = value
                Me.SendPropertyChanged("CTSh")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrefShell", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TrefShell() As Double
        Get
            Return Me._TrefShell
        End Get
        Set
            If ((Me._TrefShell = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TrefShell = value
                Me.SendPropertyChanged("TrefShell")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VapourTemp", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property VapourTemp() As Double
        Get
            Return Me._VapourTemp
        End Get
        Set
            If ((Me._VapourTemp = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._VapourTemp = value
                Me.SendPropertyChanged("VapourTemp")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VapourTempStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property VapourTempStatus() As String
        Get
            Return Me._VapourTempStatus
        End Get
        Set
            If (String.Equals(Me._VapourTempStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._VapourTempStatus = value
                Me.SendPropertyChanged("VapourTempStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ObsTemperature and ObsDensity are stored exactly as supplied. Any relation between them and
    ''' the Tref or RefDensity columns is computed outside this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ObsTemperature", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ObsTemperature() As Double
        Get
            Return Me._ObsTemperature
        End Get
        Set
            If ((Me._ObsTemperature = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ObsTemperature = value
                Me.SendPropertyChanged("ObsTemperature")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Tref", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Tref() As Double
        Get
            Return Me._Tref
        End Get
        Set
            If ((Me._Tref = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Tref = value
                Me.SendPropertyChanged("Tref")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ObsDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ObsDensity() As Double
        Get
            Return Me._ObsDensity
        End Get
        Set
            If ((Me._ObsDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ObsDensity = value
                Me.SendPropertyChanged("ObsDensity")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' As with every status column, an empty string is a valid non-null value here, while Nothing
    ''' fails on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ObsDensityStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ObsDensityStatus() As String
        Get
            Return Me._ObsDensityStatus
        End Get
        Set
            If (String.Equals(Me._ObsDensityStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._ObsDensityStatus = value
                Me.SendPropertyChanged("ObsDensityStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property RefDensity() As Double
        Get
            Return Me._RefDensity
        End Get
        Set
            If ((Me._RefDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RefDensity = value
                Me.SendPropertyChanged("RefDensity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RefDensityStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property RefDensityStatus() As String
        Get
            Return Me._RefDensityStatus
        End Get
        Set
            If (String.Equals(Me._RefDensityStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._RefDensityStatus = value
                Me.SendPropertyChanged("RefDensityStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CurrentDensity, HIMSDensity, ObsDensity and RefDensity are four independent Float columns.
    ''' Setting one never changes another.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CurrentDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CurrentDensity() As Double
        Get
            Return Me._CurrentDensity
        End Get
        Set
            If ((Me._CurrentDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CurrentDensity = value
                Me.SendPropertyChanged("CurrentDensity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HIMSDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property HIMSDensity() As Double
        Get
            Return Me._HIMSDensity
        End Get
        Set
            If ((Me._HIMSDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._HIMSDensity = value
                Me.SendPropertyChanged("HIMSDensity")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VCF is persisted as an ordinary number. This class neither computes it nor validates it
    ''' against the density or temperature fields.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCF", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property VCF() As Double
        Get
            Return Me._VCF
        End Get
        Set
            If ((Me._VCF = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._VCF = value
                Me.SendPropertyChanged("VCF")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' AvaiableRoom and AvaiableProduct keep the spelling used by the database column names.
    ''' Correcting either property name would also change the column LINQ to SQL maps, since no
    ''' explicit Name is given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AvaiableRoom", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property AvaiableRoom() As Double
        Get
            Return Me._AvaiableRoom
        End Get
        Set
            If ((Me._AvaiableRoom = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AvaiableRoom = value
                Me.SendPropertyChanged("AvaiableRoom")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AvaiableProduct", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property AvaiableProduct() As Double
        Get
            Return Me._AvaiableProduct
        End Get
        Set
            If ((Me._AvaiableProduct = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._AvaiableProduct = value
                Me.SendPropertyChanged("AvaiableProduct")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' GTOV, TOV, GOV, GSV and NSV are each stored on their own, alongside a status string where
    ''' one exists. Updating a volume leaves its status untouched.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GTOV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GTOV() As Double
        Get
            Return Me._GTOV
        End Get
        Set
            If ((Me._GTOV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GTOV = value
                Me.SendPropertyChanged("GTOV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TOV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TOV() As Double
        Get
            Return Me._TOV
        End Get
        Set
            If ((Me._TOV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TOV = value
                Me.SendPropertyChanged("TOV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TOVStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TOVStatus() As String
        Get
            Return Me._TOVStatus
        End Get
        Set
            If (String.Equals(Me._TOVStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._TOVStatus = value
                Me.SendPropertyChanged("TOVStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GOV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GOV() As Double
        Get
            Return Me._GOV
        End Get
        Set
            If ((Me._GOV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GOV = value
                Me.SendPropertyChanged("GOV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GOVStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GOVStatus() As String
        Get
            Return Me._GOVStatus
        End Get
        Set
            If (String.Equals(Me._GOVStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._GOVStatus = value
                Me.SendPropertyChanged("GOVStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GSV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GSV() As Double
        Get
            Return Me._GSV
        End Get
        Set
            If ((Me._GSV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GSV = value
                Me.SendPropertyChanged("GSV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GSVStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GSVStatus() As String
        Get
            Return Me._GSVStatus
        End Get
        Set
            If (String.Equals(Me._GSVStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._GSVStatus = value
                Me.SendPropertyChanged("GSVStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NSV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property NSV() As Double
        Get
            Return Me._NSV
        End Get
        Set
            If ((Me._NSV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NSV = value
                Me.SendPropertyChanged("NSV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NSVStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property NSVStatus() As String
        Get
            Return Me._NSVStatus
        End Get
        Set
            If (String.Equals(Me._NSVStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._NSVStatus = value
                Me.SendPropertyChanged("NSVStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The property name keeps the column's spelling, Volumn. Renaming it without adding a Name to
    ''' the attribute would break the mapping to the existing table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fVapourToLiquidVolumn", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fVapourToLiquidVolumn() As Double
        Get
            Return Me._fVapourToLiquidVolumn
        End Get
        Set
            If ((Me._fVapourToLiquidVolumn = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fVapourToLiquidVolumn = value
                Me.SendPropertyChanged("fVapourToLiquidVolumn")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TGSV", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TGSV() As Double
        Get
            Return Me._TGSV
        End Get
        Set
            If ((Me._TGSV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TGSV = value
                Me.SendPropertyChanged("TGSV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TGSVStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TGSVStatus() As String
        Get
            Return Me._TGSVStatus
        End Get
        Set
            If (String.Equals(Me._TGSVStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._TGSVStatus = value
                Me.SendPropertyChanged("TGSVStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' MassInAir, MandatoryMass, TotalMass and MassCorrection are separate Float columns. No total
    ''' is recomputed when one of them changes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MassInAir", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property MassInAir() As Double
        Get
            Return Me._MassInAir
        End Get
        Set
            If ((Me._MassInAir = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MassInAir = value
                Me.SendPropertyChanged("MassInAir")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MandatoryMass", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property MandatoryMass() As Double
        Get
            Return Me._MandatoryMass
        End Get
        Set
            If ((Me._MandatoryMass = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MandatoryMass = value
                Me.SendPropertyChanged("MandatoryMass")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MassInAirStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property MassInAirStatus() As String
        Get
            Return Me._MassInAirStatus
        End Get
        Set
            If (String.Equals(Me._MassInAirStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._MassInAirStatus = value
                Me.SendPropertyChanged("MassInAirStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TotalMass", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TotalMass() As Double
        Get
            Return Me._TotalMass
        End Get
        Set
            If ((Me._TotalMass = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TotalMass = value
                Me.SendPropertyChanged("TotalMass")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TotalMassStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TotalMassStatus() As String
        Get
            Return Me._TotalMassStatus
        End Get
        Set
            If (String.Equals(Me._TotalMassStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._TotalMassStatus = value
                Me.SendPropertyChanged("TotalMassStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MassCorrection", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property MassCorrection() As Double
        Get
            Return Me._MassCorrection
        End Get
        Set
            If ((Me._MassCorrection = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MassCorrection = value
                Me.SendPropertyChanged("MassCorrection")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' WaterVolume and HYCorrectionVol hold plain numbers, exactly like the other volume columns,
    ''' and they are compared exactly when set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WaterVolume", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property WaterVolume() As Double
        Get
            Return Me._WaterVolume
        End Get
        Set
            If ((Me._WaterVolume = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._WaterVolume = value
                Me.SendPropertyChanged("WaterVolume")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HYCorrectionVol", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property HYCorrectionVol() As Double
        Get
            Return Me._HYCorrectionVol
        End Get
        Set
            If ((Me._HYCorrectionVol = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._HYCorrectionVol = value
                Me.SendPropertyChanged("HYCorrectionVol")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Flow can be any Double, including negative values. The setter applies no sign or range rule.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Flow", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Flow() As Double
        Get
            Return Me._Flow
        End Get
        Set
            If ((Me._Flow = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Flow = value
                Me.SendPropertyChanged("Flow")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TimeToFillEmpty is text, not a duration, and its column holds at most 10 characters. A
    ''' longer string is rejected by the database when changes are submitted, so callers must format
    ''' the value to fit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TimeToFillEmpty", DbType:="NVarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TimeToFillEmpty() As String
        Get
            Return Me._TimeToFillEmpty
        End Get
        Set
            ' The string comparison is case-sensitive and treats Nothing as different from an
            ' empty string. Reassigning identical text raises no event.
            If (String.Equals(Me._TimeToFillEmpty, value) = false) Then
                Me.SendPropertyChanging
                Me._TimeToFillEmpty = value
                Me.SendPropertyChanged("TimeToFillEmpty")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TrensStatus is a non-null Int. The integer codes it holds are defined by callers, not by
    ''' this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrensStatus", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TrensStatus() As Integer
        Get
            Return Me._TrensStatus
        End Get
        Set
            If ((Me._TrensStatus = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TrensStatus = value
                Me.SendPropertyChanged("TrensStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The vapour-pressure value and its status string below are independent, like the other
    ''' value/status pairs.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fVapourPres", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fVapourPres() As Double
        Get
            Return Me._fVapourPres
        End Get
        Set
            If ((Me._fVapourPres = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fVapourPres = value
                Me.SendPropertyChanged("fVapourPres")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fVapourPresStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fVapourPresStatus() As String
        Get
            Return Me._fVapourPresStatus
        End Get
        Set
            If (String.Equals(Me._fVapourPresStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._fVapourPresStatus = value
                Me.SendPropertyChanged("fVapourPresStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' fProductIndex is an integer column stored alongside ProductName. Neither setter keeps the
    ''' two in step.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fProductIndex", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fProductIndex() As Integer
        Get
            Return Me._fProductIndex
        End Get
        Set
            If ((Me._fProductIndex = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fProductIndex = value
                Me.SendPropertyChanged("fProductIndex")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fAlertStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fAlertStatus() As String
        Get
            Return Me._fAlertStatus
        End Get
        Set
            If (String.Equals(Me._fAlertStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._fAlertStatus = value
                Me.SendPropertyChanged("fAlertStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The Bit column is non-null. Setting True when the field already holds True raises nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fDisconnection", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fDisconnection() As Boolean
        Get
            Return Me._fDisconnection
        End Get
        Set
            If ((Me._fDisconnection = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fDisconnection = value
                Me.SendPropertyChanged("fDisconnection")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The measured density has its own status column and its own timestamp column,
    ''' fServoMeasureTime. The setters do not update one when another changes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMeasureDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fMeasureDensity() As Double
        Get
            Return Me._fMeasureDensity
        End Get
        Set
            If ((Me._fMeasureDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fMeasureDensity = value
                Me.SendPropertyChanged("fMeasureDensity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fMeasureDensityStatus", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fMeasureDensityStatus() As String
        Get
            Return Me._fMeasureDensityStatus
        End Get
        Set
            If (String.Equals(Me._fMeasureDensityStatus, value) = false) Then
                Me.SendPropertyChanging
                Me._fMeasureDensityStatus = value
                Me.SendPropertyChanged("fMeasureDensityStatus")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' fServoDensity is a separate reading from fMeasureDensity, and neither setter writes
    ''' fServoMeasureTime.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fServoDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fServoDensity() As Double
        Get
            Return Me._fServoDensity
        End Get
        Set
            If ((Me._fServoDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fServoDensity = value
                Me.SendPropertyChanged("fServoDensity")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The hand-entered density and temperature are plain Float columns. Any pairing with
    ''' fObsDensityTime is up to the caller.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHandObsDensity", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fHandObsDensity() As Double
        Get
            Return Me._fHandObsDensity
        End Get
        Set
            If ((Me._fHandObsDensity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fHandObsDensity = value
                Me.SendPropertyChanged("fHandObsDensity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fHandObsTem", DbType:="Float NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fHandObsTem() As Double
        Get
            Return Me._fHandObsTem
        End Get
        Set
            If ((Me._fHandObsTem = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fHandObsTem = value
                Me.SendPropertyChanged("fHandObsTem")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is a nullable DateTime column. Assigning Nothing clears it to NULL on the next submit,
    ''' and a non-Nothing value must still fall within the SQL DateTime range.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fServoMeasureTime", DbType:="DateTime", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fServoMeasureTime() As System.Nullable(Of Date)
        Get
            Return Me._fServoMeasureTime
        End Get
        Set
            ' Nullable(Of Date).Equals is used because the VB = operator on two nullables returns
            ' Nothing when either side is Nothing, which could not drive this If. With Equals,
            ' Nothing compared with Nothing is True, so clearing an already empty value raises no
            ' event.
            If (_fServoMeasureTime.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._fServoMeasureTime = value
                Me.SendPropertyChanged("fServoMeasureTime")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This attribute gives no DbType. The mapping relies on the property's Nullable(Of Date) type,
    ''' so the column is still treated as nullable and read back into this field.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fObsDensityTime", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property fObsDensityTime() As System.Nullable(Of Date)
        Get
            Return Me._fObsDensityTime
        End Get
        Set
            ' Moving from Nothing to a date, or from a date to Nothing, makes Equals return False.
            ' Either step raises both events and marks the entity for update.
            If (_fObsDensityTime.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._fObsDensityTime = value
                Me.SendPropertyChanged("fObsDensityTime")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The DataContext subscribes here when it attaches the entity. That lets it snapshot original
    ''' values lazily, on the first real edit, instead of copying every loaded row.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' Data-binding clients and the change tracker listen here to learn which property's new value
    ''' is now stored in its field.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' This is called by every setter before the field is written. It is Overridable, so a derived
    ''' class can observe or extend the pre-change notification, but it must still raise the event
    ''' for tracking to work.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the delegate field VB generates for the PropertyChanging event.
        ' It is Nothing while no handler is attached, and then nothing is raised.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            ' The shared empty-name arguments are passed on every raise, so handlers cannot tell
            ' from the arguments which property is changing.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' This is called by every setter after the field is written, with the property's own name. A
    ''' new PropertyChangedEventArgs is created on each call so that the name reaches subscribers.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' When no handler is attached, the event arguments are never allocated.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The handler receives this entity as the sender and the exact property name. Binding
            ' can then refresh only the member that changed instead of the whole object.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
