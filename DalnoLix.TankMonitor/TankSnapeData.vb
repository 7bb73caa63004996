' Holds one saved tank snapshot as a row keyed by fSnapeGID in the table named by its DBTable
' attribute, reusing inherited history-data fields and exposing them to the host through
' ITankSnapeDataHostView. cloneFromTankData creates a snapshot from live TankData with a fresh key
' and the current time, while Clone and cloneSnapeData duplicate an existing snapshot and keep its
' key and save time. Setters wrap each assignment in change notifications, some only when the
' value differs.
Imports Lorvinix.DBProxy

<DBArmor.DBTableAttribute("TM_Tank_Data_Snape2", False)>
Public Class TankSnapeData
    Inherits TankHistoryData
    Implements DalnoLix.HostSide.ITankSnapeDataHostView


    ''' <summary>
    ''' Backing field for fSnapeGID, the property marked DBKey in this class.
    ''' </summary>
    Protected _fGID As Guid

    < _
        Lorvinix.PropertyAttribute( _
        1, False, "", 1, Lorvinix.PropertyAttribute.EMItemType.一般信息, True _
            ) _
    > _
    <DBArmor.DBField, DBArmor.DBKey> _
    Public Property fSnapeGID() As Guid Implements DalnoLix.HostSide.ITankSnapeDataHostView.fSnapeGID
        Get
            Return _fGID
        End Get
        Set(ByVal value As Guid)
            ' Notifies only on a real change, whereas the fManualEntry and fTankGID setters notify
            ' on every assignment, even of the same value.
            If _fGID <> value Then
                sendPropertyChanging()
                _fGID = value
                sendPropertyChanged("fSnapeGID")
            End If
        End Set
    End Property

    Private _manualEntry As Boolean
    < _
        Lorvinix.PropertyAttribute( _
            2, False, "", 1, Lorvinix.PropertyAttribute.EMItemType.一般信息, True _
            ) _
    > _
    <DBArmor.DBField> _
    Public Property fManualEntry() As Boolean Implements DalnoLix.HostSide.ITankSnapeDataHostView.fManualEntry
        Get
            Return _manualEntry
        End Get
        Set(value As Boolean)
            sendPropertyChanging()
            _manualEntry = value
            sendPropertyChanged("fManualEntry")
        End Set
    End Property

    '主数据项
    Private _fMainGID As Guid
    < _
        Lorvinix.PropertyAttribute( _
            81, False, GetType(Guid), 1, Lorvinix.PropertyAttribute.EMItemType.主辅数据锁定罐基本参数_格式一致 _
            ) _
    > _
    <DBArmor.DBField> _
    Public Property fMainGID() As Guid Implements DalnoLix.HostSide.ITankSnapeDataHostView.fMainGID
        Get
            Return _fMainGID
        End Get
        Set(ByVal value As Guid)
            If _fMainGID.Equals(value) = False Then
                sendPropertyChanging()
                _fMainGID = value
                sendPropertyChanged("fMainGID")
            End If
        End Set
    End Property

    Public Shared Function cloneFromTankData(pTankData As TankData) As TankSnapeData
        Dim lSnapeData As New TankSnapeData
        ' Fills the snapshot from pTankData through copyTo, then assigns a new Guid key and stamps
        ' fSaveTime with local Date.Now, so each call yields a distinct row key.
        pTankData.copyTo(lSnapeData, True, False, False)
        lSnapeData.fSnapeGID = System.Guid.NewGuid
        lSnapeData.fSaveTime = Date.Now
        Return lSnapeData
    End Function

    Private Function cloneSnapeData() As DalnoLix.HostSide.ITankSnapeDataHostView Implements DalnoLix.HostSide.ITankSnapeDataHostView.cloneSnapeData
        Return CType(Clone(), TankSnapeData)
    End Function

    Public Overrides Function Clone() As Object
        Dim mT As New TankSnapeData
        ' copyTo is given GetType(TankData), and afterwards fSnapeGID and fSaveTime are set
        ' explicitly so the clone keeps the source's key and time, unlike cloneFromTankData.
        Me.copyTo(mT, GetType(TankData), False, False)
        mT.fSnapeGID = Me.fSnapeGID
        mT.fSaveTime = Me.fSaveTime
        Return mT
    End Function

    < _
       Lorvinix.PropertyAttribute( _
           2, False, "", 1, Lorvinix.PropertyAttribute.EMItemType.主辅数据锁定罐基本参数_格式一致 _
           ) _
   > _
    Public Overrides Property fTankGID() As Guid Implements DalnoLix.HostSide.ITankSnapeDataHostView.fTankGID
        Get
            Return _fTankGID
        End Get
        Set(ByVal value As Guid)
            ' The override attaches this class's PropertyAttribute to the inherited field, and its
            ' setter notifies even when the value is unchanged.
            sendPropertyChanging()
            _fTankGID = value
            sendPropertyChanged("fTankGID")
        End Set
    End Property

    Public Overrides Property fSaveTime() As Date
        Get
            Return _fSaveTime
        End Get
        Set(value As Date)
            If _fSaveTime.Equals(value) = False Then
                sendPropertyChanging()
                _fSaveTime = value
                sendPropertyChanged("fSaveTime")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Exposes fLevelStatus under the name the host view interface expects.
    ''' </summary>
    Public ReadOnly Property fLevelStatusMessage() As String Implements DalnoLix.HostSide.ITankSnapeDataHostView.fLevelStatusMessage
        Get
            Return fLevelStatus
        End Get
    End Property

    Public Overrides Property fSaveType() As DalnoLix.ShareModule.EMHistorySaveType
        Get
            Return _fSaveType
        End Get
        Set(ByVal value As DalnoLix.ShareModule.EMHistorySaveType)
            ' Assigns directly without raising the changing or changed notifications used by the
            ' other setters.
            _fSaveType = value
        End Set
    End Property


End Class
