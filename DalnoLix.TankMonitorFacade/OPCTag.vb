' Binds one configured OPC tag to one property of a tank's or gauge's data object and pushes that
' property's value to the OPC server. The constructor resolves the object through the owning
' manager's tank farm, subscribes to its value-change event, reads the initial value by reflection
' and creates the native tag. Later changes to the configured field, and full refreshes from
' OPCServer, send the new value to that same native tag. When the tank farm is rebound the tag
' drops its old object and handlers and binds again by GID; Dispose removes the rebind, tank and
' gauge handlers.
Imports System.Text
Imports Lorvinix.ShareModule
Imports Lorvinix.DBProxy.DBArmor
imports DalnoLix.Contracts.TankMonitor
imports DalnoLix.TankMonitor
imports DalnoLix.Entity

Public Class OPCTag
    Implements IDisposable

    ''' <summary>
    ''' Configuration row holding object type, object GID, field name, unit factor and tag name;
    ''' Nothing after Dispose.
    ''' </summary>
    Private _OPCConfigRow As ETConfigOPCServer
    ''' <summary>
    ''' Handle returned by CreateTag and passed to every UpdateTag call.
    ''' </summary>
    Private _OPCTag As Integer
    Private _TagName As String
    Private _TagNameByte() As Byte
    ''' <summary>
    ''' Cached tank or gauge; Nothing until resolved, and reset on rebind so the next lookup runs
    ''' again.
    ''' </summary>
    Private _Tank As TankBase
    Private _Gauge As GaugeBase
    ''' <summary>
    ''' Time of the last UpdateTag attempt, set even when the call reports failure.
    ''' </summary>
    Private _UpdateStamp As DateTime
    Public mManager As OPCServer

    Public Sub New(pOPCConfigRow As ETConfigOPCServer, pManager As OPCServer)
        _OPCConfigRow = pOPCConfigRow
        mManager = pManager
        _TagName = _OPCConfigRow.fOPCTagName
        _TagNameByte = Encoding.ASCII.GetBytes(_TagName)
        Dim vValue As Object = Nothing
        If _OPCConfigRow IsNot Nothing Then
            ' An unknown object type throws ConfigErrorException before any native tag is created;
            ' OPCServer.build logs and skips such a row.
            If _OPCConfigRow.fObjectType = EMObjectType.Tank Then
                bindTankEvent()
                ' If the lookup or the reflective read fails, vValue stays Nothing and CreateTag
                ' receives Nothing as the initial value.
                vValue = getTankValue(_OPCConfigRow)
            ElseIf _OPCConfigRow.fObjectType = EMObjectType.Gauge Then
                bindGaugeEvent()
                vValue = getGaugeValue(_OPCConfigRow)
            Else
                Throw New ConfigErrorException(My.Resources.rErrOPCOutputTargetType)
            End If
        Else
            Throw New ConfigErrorException(My.Resources.rErrOPCConfig)
        End If
        _OPCTag = OPCFunction.CreateTag(_TagNameByte(0), vValue, 192, 0)
        ' Subscribes to the export manager's rebind event so the cached object is replaced after
        ' the farm is rebuilt; Dispose removes this handler.
        AddHandler pManager.mManager.eRebindTankFarmCompleted, AddressOf RebindTankMonitorCompleted
    End Sub

    Private Sub bindTankEvent()
        Dim vResult As SuccessFailResult(Of TankBase) = mManager.mManager.mTankFarm.getTankByGIDWR(_OPCConfigRow.fObjectGID)
        ' On a failed lookup _Tank stays Nothing and no handler is attached; getTankValue retries
        ' the lookup on each read but never attaches the handler, so such a tag changes only on
        ' full refreshes.
        If vResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            _Tank = vResult.mValue
            AddHandler _Tank.mData.eValueChanged, AddressOf TankDataChange
        End If
    End Sub

    Private Sub breakTankEvent()
        If _Tank IsNot Nothing AndAlso _Tank.mData IsNot Nothing Then
            ' The handler is removed before the reference is cleared, so the old data object stops
            ' calling this tag.
            RemoveHandler _Tank.mData.eValueChanged, AddressOf TankDataChange
        End If
        _Tank = Nothing
    End Sub

    Private Sub TankDataChange(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.ValueChangedEventArgs)
        ' Passes on the changed property's name; updateTankValue ignores names other than the
        ' configured field.
        updateTankValue(e.mValueName)
    End Sub

    Private Sub bindGaugeEvent()
        Dim vResult As SuccessFailResult(Of GaugeBase) = mManager.mManager.mTankFarm.getGaugeByGIDWR(_OPCConfigRow.fObjectGID)
        If vResult.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
            _Gauge = vResult.mValue
            ' On a failed lookup _Gauge stays Nothing and, as on the tank path, later reads retry
            ' the lookup without attaching this handler.
            AddHandler _Gauge.mData.eValueChanged,AddressOf GaugeDataChange
        End If
    End Sub

    Private Sub breakGaugeEvent()
        If _Gauge IsNot Nothing AndAlso _Gauge.mData IsNot Nothing Then
            RemoveHandler _Gauge.mData.eValueChanged, AddressOf GaugeDataChange
        End If
        _Gauge = Nothing
    End Sub

    Private Sub GaugeDataChange(ByVal sender As Object, ByVal e As Lorvinix.DBProxy.ValueChangedEventArgs)
        updateGaugeValue(e.mValueName)
    End Sub

    ''' <summary>
    ''' Old handlers are removed and the old objects dropped before binding again, so a tag never
    ''' receives the same change twice, and after a failed lookup later reads retry it.
    ''' </summary>
    Public Sub RebindTankMonitorCompleted(pSender As Object, e As EventArgs)
        breakTankEvent()
        breakGaugeEvent()
        If _OPCConfigRow IsNot Nothing Then
            If _OPCConfigRow.fObjectType = EMObjectType.Tank Then
                bindTankEvent()
            ElseIf _OPCConfigRow.fObjectType = EMObjectType.Gauge Then
                bindGaugeEvent()
            Else
                Throw New ConfigErrorException(My.Resources.rErrOPCOutputTargetType)
            End If
        End If
    End Sub

    ''' <summary>
    ''' OPCServer.updateAllTag calls this with no name, which makes the type-specific method push
    ''' the value without filtering.
    ''' </summary>
    Public Sub updateValue(Optional pPropertyName As String = "")
        If disposedValue OrElse _OPCConfigRow Is Nothing Then
            Exit Sub
        End If
        If _OPCConfigRow.fObjectType = EMObjectType.Tank Then
            updateTankValue(pPropertyName)
        ElseIf _OPCConfigRow.fObjectType = EMObjectType.Gauge Then
            updateGaugeValue(pPropertyName)
        End If
    End Sub

    Private Sub updateTankValue(Optional pPropertyName As String = "")
        If disposedValue OrElse mManager Is Nothing OrElse mManager.mHalt OrElse mManager.isPause OrElse _OPCConfigRow Is Nothing OrElse _OPCConfigRow.fObjectType <> EMObjectType.Tank Then
            Exit Sub
        End If
        ' An empty name means a full refresh; otherwise only a case-insensitive match with the
        ' configured field continues. Example: field Level with change name LEVEL updates,
        ' Temperature returns.
        If Not String.IsNullOrEmpty(pPropertyName) AndAlso Not String.Equals(_OPCConfigRow.fFieldName, pPropertyName, StringComparison.CurrentCultureIgnoreCase) Then
            Exit Sub
        End If
        Dim res As Integer
        Dim vValue As Object = getTankValue(_OPCConfigRow)
        ' A Nothing value, from a failed lookup, unknown property or read exception, leaves the
        ' OPC tag at its last value.
        If vValue Is Nothing Then
            Exit Sub
        End If
        ' Numeric values are multiplied by fUnitAdjust, and a factor of 1 skips the multiply.
        ' Example: 12.5 with a factor of 1000 is sent as 12500.
        If IsNumeric(vValue) AndAlso _OPCConfigRow.fUnitAdjust <> 1 Then
            vValue *= _OPCConfigRow.fUnitAdjust
        End If
        res = OPCFunction.UpdateTag(_OPCTag, vValue, 192)
        _UpdateStamp = System.DateTime.Now
        ' UpdateTag reports success as 1; other results are only traced, and the stamp above is
        ' already set.
        If res <> 1 Then
            MyHub.mBase.mDebugLog.writerTrace("OPC update Tag:" & _TagName & " failed，return:" & res, "OPC")
        End If
    End Sub

    Private Sub updateGaugeValue(Optional pPropertyName As String = "")
        If disposedValue OrElse mManager Is Nothing OrElse mManager.mHalt OrElse mManager.isPause OrElse _OPCConfigRow Is Nothing OrElse _OPCConfigRow.fObjectType <> EMObjectType.Gauge Then
            Exit Sub
        End If
        ' Same filter as the tank path; String.Compare with ignoreCase True compares in the
        ' current culture.
        If Not String.IsNullOrEmpty(pPropertyName) AndAlso String.Compare(_OPCConfigRow.fFieldName, pPropertyName, True) <> 0 Then
            Exit Sub
        End If
        Dim res As Integer
        Dim vValue As Object = getGaugeValue(_OPCConfigRow)
        If vValue Is Nothing Then
            Exit Sub
        End If
        If IsNumeric(vValue) AndAlso _OPCConfigRow.fUnitAdjust <> 1 Then
            vValue *= _OPCConfigRow.fUnitAdjust
        End If
        res = OPCFunction.UpdateTag(_OPCTag, vValue, 192)
        _UpdateStamp = System.DateTime.Now
        If res <> 1 Then
            MyHub.mBase.mDebugLog.writerTrace("OPC Update Tag:" & _TagName & " failed，return:" & res, "OPC")
        End If
    End Sub

    ''' <summary>
    ''' Resolves the tank lazily, reads the property named by fFieldName from the runtime type of
    ''' mData and converts Decimal to Double; every failure returns Nothing, including exceptions
    ''' thrown by the property getter.
    ''' </summary>
    Private Function getTankValue(pRow As ETConfigOPCServer) As Object
        Dim vFieldName As String = pRow.fFieldName
        Dim GID As Guid = pRow.fObjectGID
        Try
            If _Tank Is Nothing Then
                Dim vResult As SuccessFailResult(Of TankBase) = mManager.mManager.mTankFarm.getTankByGIDWR(pRow.fObjectGID)
                If vResult.mResult <> Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    Return Nothing
                End If
                _Tank = vResult.mValue
            End If
            If _Tank Is Nothing OrElse _Tank.mData Is Nothing Then
                Return Nothing
            End If
            ' GetProperty(String) finds public properties by exact, case-sensitive name, whereas
            ' the change filter ignores case.
            Dim vProperty As System.Reflection.PropertyInfo = _Tank.mData.GetType.GetProperty(pRow.fFieldName)
            If vProperty Is Nothing Then
                Return Nothing
            End If
            Dim vExportData As Entity.ExportDataAttribute = CType(Attribute.GetCustomAttribute(vProperty, GetType(Entity.ExportDataAttribute)), Entity.ExportDataAttribute)
            Dim vValue As Object = vProperty.GetValue(_Tank.mData, Nothing)
            ' Decimal values are passed on as Double; every other type is returned unchanged.
            If TypeOf vValue Is Decimal Then
                Return CType(vValue, Double)
            Else
                Return vValue
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function getGaugeValue(pRow As ETConfigOPCServer) As Object
        Dim vFieldName As String = pRow.fFieldName
        Dim GID As Guid = pRow.fObjectGID
        Try
            If _Gauge Is Nothing Then
                Dim vResult As SuccessFailResult(Of GaugeBase) = mManager.mManager.mTankFarm.getGaugeByGIDWR(GID)
                If vResult.mResult <> Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    Return Nothing
                End If
                _Gauge = vResult.mValue
            End If
            ' A Nothing mData makes the GetType call below throw, and the Catch turns that into
            ' Nothing.
            If _Gauge Is Nothing Then
                Return Nothing
            End If
            Dim vProperty As System.Reflection.PropertyInfo = _Gauge.mData.GetType.GetProperty(pRow.fFieldName)
            If vProperty Is Nothing Then
                Return Nothing
            End If
            Dim vExportData As Entity.ExportDataAttribute = CType(Attribute.GetCustomAttribute(vProperty, GetType(Entity.ExportDataAttribute)), Entity.ExportDataAttribute)
            Dim vValue As Object = vProperty.GetValue(_Gauge.mData, Nothing)
            If TypeOf vValue Is Decimal Then
                Return CType(vValue, Double)
            Else
                Return vValue
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' Removes the rebind, tank and gauge handlers and disposes the configuration row, although
    ''' OPCServer's row list still holds it. References are cleared on both paths, and disposedValue
    ''' makes later updates exit at once.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If mManager IsNot Nothing AndAlso mManager.mManager IsNot Nothing AndAlso mManager.mManager.mTankFarm IsNot Nothing  Then
                    RemoveHandler mManager.mManager.eRebindTankFarmCompleted, AddressOf RebindTankMonitorCompleted
                End If
                If _Tank IsNot Nothing AndAlso _Tank.mData IsNot Nothing Then
                    RemoveHandler _Tank.mData.eValueChanged, AddressOf TankDataChange
                End If
                If _Gauge IsNot Nothing AndAlso _Gauge.mData IsNot Nothing Then
                    RemoveHandler _Gauge.mData.eValueChanged, AddressOf GaugeDataChange
                End If
                If _OPCConfigRow IsNot Nothing Then
                    _OPCConfigRow.Dispose()
                End If

            End If
            _Gauge = Nothing
            _OPCConfigRow = Nothing
            _TagNameByte = Nothing
            _Tank = Nothing
        End If
        Me.disposedValue = True
    End Sub


    ' 加入這個程式碼的目的在正確實作可處置的模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 請勿變更這個程式碼。請將清除程式碼放入 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
