' Holds a tank filter of group, product name and work state, and applies it to the tanks of the
' main module's tank farm. Each property setter stores its value and then raises a FilterChanged
' event through the module's event hub, but only once the module reports that initialization is
' done, so changes made earlier raise nothing. Three query methods apply the same three criteria
' to give a dictionary of tank data, a dictionary of tank objects or a list of tank data, all
' drawn from the farm's current tanks. Dispose clears and drops the public filter list.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Public Class TankViewFilter
    Implements ILifecycle.IArm

    ''' <summary>
    ''' Guid.Empty lets tanks of every group pass.
    ''' </summary>
    Private _tankGroupGid As Guid = Guid.Empty
    Public mTankFilterList As List(Of TankData) = New List(Of TankData)
    Private _productName As String
    ''' <summary>
    ''' Starts at 0, which the query methods treat the same as All.
    ''' </summary>
    Private _tankStatus As DalnoLix.ShareModule.EnumTankWorkState
    Private disposedValue As Boolean = False

    ''' <summary>
    ''' 过滤的罐组
    ''' </summary>
    Public Property mTankGroupGID As Guid
        Get
            Return _tankGroupGid
        End Get
        Set(value As Guid)
            _tankGroupGid = value
            raiseFilterChangedEvent()
        End Set
    End Property

    Public ReadOnly Property mTankGroupName As String
        Get
            Return MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupNameByGroupGID(mTankGroupGID)
        End Get
    End Property

    ''' <summary>
    ''' 过滤的油品
    ''' </summary>
    Public Property mProductName As String
        Get
            Return _productName
        End Get
        Set(value As String)
            _productName = value
            raiseFilterChangedEvent()
        End Set
    End Property

    ''' <summary>
    ''' 过滤的储罐状态
    ''' </summary>
    Public Property mTankStatus As DalnoLix.ShareModule.EnumTankWorkState
        Get
            Return _tankStatus
        End Get
        Set(value As DalnoLix.ShareModule.EnumTankWorkState)
            _tankStatus = value
            raiseFilterChangedEvent()
        End Set
    End Property

    Public Sub raiseFilterChangedEvent()
        If MyHub.mModuleMain.mInitOK Then
            ' The filter is both the sender and the payload, so handlers can read the new criteria
            ' straight from it.
            MyHub.mModuleMain.mEvent.raiseTMEvent(Me, EnumTankMonitor.EnumTMEvents.FilterChanged, "", Me)
        End If
    End Sub

    Public Function getFilterDataDict() As Dictionary(Of Guid, TankData)
        Dim rtn As New Dictionary(Of Guid, TankData)
        For Each kv As KeyValuePair(Of Guid, TankBase) In MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
            ' All three criteria must match. Guid.Empty, EnumTankWorkState.All (or 0, which the
            ' status list sets for "all" and a new filter holds) and an empty or Nothing product
            ' name each mean no restriction on that criterion.
            If mTankGroupGID = Guid.Empty OrElse kv.Value.mData.mTankGroup.ContainsKey(mTankGroupGID) Then
                If mTankStatus = DalnoLix.ShareModule.EnumTankWorkState.All OrElse mTankStatus = 0 OrElse kv.Value.mData.fRunState = mTankStatus Then
                    If String.IsNullOrEmpty(mProductName) OrElse kv.Value.mData.fProductName = mProductName Then
                        ' Keys come from the farm dictionary, so Add never meets a duplicate key
                        ' here.
                        rtn.Add(kv.Key, kv.Value.mData)
                    End If
                End If
            End If
        Next
        Return rtn
    End Function

    Public Function getFilterTankDict() As Dictionary(Of Guid, TankBase)
        ' Each active criterion narrows the result into a new dictionary; with none set, the
        ' dictionary from getTankObjectDict is returned as it came. The order of the three steps
        ' does not change which tanks remain.
        Dim rtn As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        If Not String.IsNullOrEmpty(mProductName) Then
            rtn = rtn.Where(Function(p) p.Value.mData.fProductName = mProductName).ToDictionary(Function(p2) p2.Key, Function(p3) p3.Value)
        End If
        If mTankGroupGID <> Guid.Empty Then
            rtn = rtn.Where(Function(p) p.Value.mData.mTankGroup.ContainsKey(mTankGroupGID)).ToDictionary(Function(p2) p2.Key, Function(p3) p3.Value)
        End If
        If mTankStatus <> DalnoLix.ShareModule.EnumTankWorkState.All AndAlso mTankStatus <> 0 Then
            rtn = rtn.Where(Function(p) p.Value.mData.fRunState = mTankStatus).ToDictionary(Function(p2) p2.Key, Function(p3) p3.Value)
        End If
        Return rtn
    End Function

    Public Function getFilterDataList() As List(Of TankData)
        ' Same criteria as getFilterTankDict, applied to the data list; e.g. a product name set
        ' with group Guid.Empty and status All runs only the product step.
        Dim rtn As List(Of TankData) = MyHub.mModuleMain.mTankFarm.getTankDataList()
        If Not String.IsNullOrEmpty(mProductName) Then
            rtn = rtn.Where(Function(p) p.fProductName = mProductName).ToList()
        End If
        If mTankGroupGID <> Guid.Empty Then
            rtn = rtn.Where(Function(p) p.mTankGroup.ContainsKey(mTankGroupGID)).ToList()
        End If
        If mTankStatus <> DalnoLix.ShareModule.EnumTankWorkState.All AndAlso mTankStatus <> 0 Then
            rtn = rtn.Where(Function(p) p.fRunState = mTankStatus).ToList()
        End If
        Return rtn
    End Function

    Public Function init() As HandleResult Implements ILifecycle.IArm.init
        ' No setup is done and Nothing is returned.
        Return Nothing
    End Function

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The flag makes repeated calls do nothing further; the list is cleared only when
        ' disposing is True, but the field is set to Nothing in both cases.
        If Not disposedValue Then
            If disposing AndAlso mTankFilterList IsNot Nothing Then
                mTankFilterList.Clear()
            End If
            mTankFilterList = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
