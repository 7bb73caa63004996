' Defines the stored record for one tank task: the attributes map each tagged property to a column
' of TM_Data_TankTask3, and the setters report edits through sendPropertyChanging and
' sendPropertyChanged. Most setters compare first and notify only on a real change, four notify on
' every assignment, and the auto-properties never notify. One object serves two interfaces of the
' same name, HostSide's and DalnoLix.Contracts.TankMonitor's, with each shared member implemented
' once. The redirect region maps the Integer-typed and snapshot members of the Contracts view onto
' the public properties. Clone copies the fields and then makes new copies of both snapshots.
Imports System.ComponentModel
Imports DalnoLix.Contracts.TankMonitor
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base

''' <summary>
''' 油罐任务表
''' </summary>
<DBTable("TM_Data_TankTask3")>
Public Class TM_Data_TankTask
    Inherits EntityFixedNameExtendAbleBase(Of TM_Data_TankTaskExtend)
    Implements ITankTaskDataHostView
    Implements DalnoLix.HostSide.ITankTaskDataHostView


    ''' <summary>
    ''' Key column of the record. The value lives in mGID rather than in a private field declared in
    ''' this class, and assigning the Guid it already holds returns without any notification.
    ''' </summary>
    <DBField, DBKey>
    Public Property fGID As Guid Implements ITankTaskDataHostView.fGID, DalnoLix.HostSide.ITankTaskDataHostView.fGID
        Get
            Return mGID
        End Get
        Set(value As Guid)
            If mGID <> value Then
                ' Changing is raised while the old value is still stored and Changed only after
                ' the store, and this order is the same in every setter below. The name passed to
                ' sendPropertyChanged is a literal, so renaming a property means editing that
                ' string as well.
                Me.sendPropertyChanging()
                Me.mGID = value
                Me.sendPropertyChanged("fGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The tank the task belongs to. Its property carries the byAppAndTankGID condition, which is
    ''' the same condition name fAppGID carries, so the two columns are grouped under that one
    ''' condition.
    ''' </summary>
    Private _fTankGID As Guid
    ''' <summary>
    ''' 油罐标识
    ''' </summary>
    <DBField, DBCondition("byAppAndTankGID")>
    Public Property fTankGID As Guid Implements ITankTaskDataHostView.fTankGID, DalnoLix.HostSide.ITankTaskDataHostView.fTankGID
        Get
            Return _fTankGID
        End Get
        Set(value As Guid)
            ' Guid inequality compares by value, so setting a new Guid built with the same bytes
            ' counts as no change and raises nothing.
            If _fTankGID <> value Then
                Me.sendPropertyChanging()
                _fTankGID = value
                Me.sendPropertyChanged("fTankGID")
            End If
        End Set
    End Property

    Private _fTankName As String
    ''' <summary>
    ''' 油罐名
    ''' </summary>
    <DBField(50)>
    Public Property fTankName As String Implements ITankTaskDataHostView.fTankName, DalnoLix.HostSide.ITankTaskDataHostView.fTankName
        Get
            Return _fTankName
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side: Nothing against Nothing
            ' counts as equal and notifies nothing, while Nothing against an empty string counts
            ' as different and raises both notifications.
            If Not String.Equals(_fTankName, value) Then
                Me.sendPropertyChanging()
                _fTankName = value
                Me.sendPropertyChanged("fTankName")
            End If
        End Set
    End Property

    Public Property _fTaskObject As String
    ''' <summary>
    ''' 任务标识 冗余 只是在生成报表时不至于太复杂，其实可通过油罐标识得到
    ''' </summary>
    <DBField(100)>
    Public Property fTaskObject As String Implements ITankTaskDataHostView.fTaskObject, DalnoLix.HostSide.ITankTaskDataHostView.fTaskObject
        Get
            Return _fTaskObject
        End Get
        Set(value As String)
            ' The same Nothing-aware string comparison applies here. The value is held in the
            ' public _fTaskObject declared just above, not in a private field.
            If Not String.Equals(_fTaskObject, value) Then
                Me.sendPropertyChanging()
                _fTaskObject = value
                Me.sendPropertyChanged("fTaskObject")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as the enum. HostSide's ITankTaskDataHostView reads and writes it as the enum, DalnoLix.Contracts.TankMonitor's
    ''' as Integer through fTaskType1.
    ''' </summary>
    Private _fTaskType As ShareModule.EMTankTask
    ''' <summary>
    ''' The enum-typed task kind carries a length argument of 50 on its DBField attribute, like the
    ''' string columns do. The Contracts view reads and writes this property only through
    ''' fTaskType1.
    ''' </summary>
    <DBField(50)>
    Public Property fTaskType As ShareModule.EMTankTask Implements DalnoLix.HostSide.ITankTaskDataHostView.fTaskType
        Get
            Return _fTaskType
        End Get
        Set(value As ShareModule.EMTankTask)
            ' This setter has no equality check, unlike most setters here. Assigning the current
            ' task type therefore still raises both notifications, and the same holds when the
            ' write arrives through fTaskType1.
            Me.sendPropertyChanging()
            _fTaskType = value
            Me.sendPropertyChanged("fTaskType")
        End Set
    End Property

    Private _fTaskUserType As String
    ''' <summary>
    ''' 记录用户自定义类型
    ''' </summary>
    <DBField(50)>
    Public Property fTaskUserType As String Implements ITankTaskDataHostView.fTaskUserType, DalnoLix.HostSide.ITankTaskDataHostView.fTaskUserType
        Get
            Return _fTaskUserType
        End Get
        Set(value As String)
            ' There is no equality check here either, so every assignment notifies, even a repeat
            ' of the current text or Nothing over Nothing.
            Me.sendPropertyChanging()
            _fTaskUserType = value
            Me.sendPropertyChanged("fTaskUserType")
        End Set
    End Property

    Private _fBeginTime As Date
    ''' <summary>
    ''' 任务开始时间 
    ''' </summary>
    <DBField>
    Public Property fBeginTime As Date Implements ITankTaskDataHostView.fBeginTime, DalnoLix.HostSide.ITankTaskDataHostView.fBeginTime
        Get
            Return _fBeginTime
        End Get
        Set(value As Date)
            ' Date inequality compares the full value including the time of day. Setting the same
            ' instant again therefore raises nothing.
            If _fBeginTime <> value Then
                Me.sendPropertyChanging()
                _fBeginTime = value
                Me.sendPropertyChanged("fBeginTime")
            End If
        End Set
    End Property

    Private _fAutoBegin As Boolean
    ''' <summary>
    ''' 是否自动开始
    ''' </summary>
    <DBField>
    Public Property fAutoBegin As Boolean Implements ITankTaskDataHostView.fAutoBegin, DalnoLix.HostSide.ITankTaskDataHostView.fAutoBegin
        Get
            Return _fAutoBegin
        End Get
        Set(value As Boolean)
            If _fAutoBegin <> value Then
                Me.sendPropertyChanging()
                _fAutoBegin = value
                Me.sendPropertyChanged("fAutoBegin")
            End If
        End Set
    End Property

    Private _fEndTime As Date?
    ''' <summary>
    ''' 任务结束时间 9999年表明任务尚未结束
    ''' </summary>
    <DBField>
    Public Property fEndTime As Date? Implements ITankTaskDataHostView.fEndTime, DalnoLix.HostSide.ITankTaskDataHostView.fEndTime
        Get
            Return _fEndTime
        End Get
        Set(value As Date?)
            ' Nullable Equals treats two Nothing values as equal and treats Nothing against any
            ' date as different. Clearing an end time that is already cleared raises nothing,
            ' while clearing one that is set notifies.
            If Not _fEndTime.Equals(value) Then
                Me.sendPropertyChanging()
                _fEndTime = value
                Me.sendPropertyChanged("fEndTime")
            End If
        End Set
    End Property

    Private _fAutoEnd As Boolean
    ''' <summary>
    ''' 是否自动结束
    ''' </summary>
    <DBField>
    Public Property fAutoEnd As Boolean Implements ITankTaskDataHostView.fAutoEnd, DalnoLix.HostSide.ITankTaskDataHostView.fAutoEnd
        Get
            Return _fAutoEnd
        End Get
        Set(value As Boolean)
            ' This uses the same compare-then-notify pattern as fAutoBegin, so toggling the flag
            ' to its current value is silent.
            If _fAutoEnd <> value Then
                Me.sendPropertyChanging()
                _fAutoEnd = value
                Me.sendPropertyChanged("fAutoEnd")
            End If
        End Set
    End Property

    Private _fTaskPassword As String
    ''' <summary>
    ''' 任务密码
    ''' </summary>
    <DBField(50)>
    Public Property fTaskPassword As String Implements ITankTaskDataHostView.fTaskPassword, DalnoLix.HostSide.ITankTaskDataHostView.fTaskPassword
        Get
            Return _fTaskPassword
        End Get
        Set(value As String)
            ' The value is stored and compared as given, with the same Nothing-aware string rule
            ' as the other text columns.
            If Not String.Equals(_fTaskPassword, value) Then
                Me.sendPropertyChanging()
                _fTaskPassword = value
                Me.sendPropertyChanged("fTaskPassword")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also reachable as an Integer through DalnoLix.Contracts.TankMonitor's ITankTaskDataHostView via fStatus1. Both paths
    ''' end in this setter.
    ''' </summary>
    Private _fStatus As StatusEnum
    ''' <summary>
    ''' 任务状态  新建、已开始、进行中、已完成
    ''' </summary>

    <DBField()>
    <DBIndex()>
    <DBCondition("fEndFlag")>
    Public Property fStatus As StatusEnum Implements DalnoLix.HostSide.ITankTaskDataHostView.fStatus
        Get
            ' The property is indexed and belongs to the fEndFlag condition, which it shares with
            ' fAppGID.
            Return _fStatus
        End Get
        Set(value As StatusEnum)
            ' Assigning the current status returns without notifying. This holds whether the value
            ' arrives as StatusEnum or as the equal Integer through fStatus1.
            If _fStatus <> value Then
                Me.sendPropertyChanging()
                _fStatus = value
                Me.sendPropertyChanged("fStatus")
            End If
        End Set
    End Property

    ReadOnly Property mEnd() As Boolean
        Get
            ' The flag is recomputed from _fStatus on every read and is True only when the status
            ' equals one of the two EndStatus members named here. The comparison works on the
            ' underlying numbers of two different enums, so it tracks every change to fStatus.
            Return _fStatus = EndStatus.被强制结束 OrElse _fStatus = EndStatus.正常结束
        End Get
    End Property

    Private _fBeginOperator As String
    ''' <summary>
    ''' 开始操作员 角色名
    ''' </summary>
    <DBField(50)>
    Public Property fBeginOperator As String Implements ITankTaskDataHostView.fBeginOperator, DalnoLix.HostSide.ITankTaskDataHostView.fBeginOperator
        Get
            Return _fBeginOperator
        End Get
        Set(value As String)
            ' The operator fields keep the same Nothing-aware comparison as the other strings, so
            ' setting Nothing over an empty string still notifies.
            If Not String.Equals(_fBeginOperator, value) Then
                Me.sendPropertyChanging()
                _fBeginOperator = value
                Me.sendPropertyChanged("fBeginOperator")
            End If
        End Set
    End Property

    Private _fEndOperator As String
    ''' <summary>
    ''' 结算人 角色名
    ''' </summary>
    <DBField(50)>
    Public Property fEndOperator As String Implements ITankTaskDataHostView.fEndOperator, DalnoLix.HostSide.ITankTaskDataHostView.fEndOperator
        Get
            Return _fEndOperator
        End Get
        Set(value As String)
            If Not String.Equals(_fEndOperator, value) Then
                Me.sendPropertyChanging()
                _fEndOperator = value
                Me.sendPropertyChanged("fEndOperator")
            End If
        End Set
    End Property

    Private _fBeginSubGID As Guid
    ''' <summary>
    ''' 开始时形态标识
    ''' </summary>
    <DBField>
    Public Property fBeginSubGID As Guid Implements ITankTaskDataHostView.fBeginSubGID, DalnoLix.HostSide.ITankTaskDataHostView.fBeginSubGID
        Get
            Return _fBeginSubGID
        End Get
        Set(value As Guid)
            ' The begin and end sub-identifiers both use Guid value comparison. Guid.Empty is an
            ' ordinary value to these setters, and nothing here treats it as unset.
            If _fBeginSubGID <> value Then
                Me.sendPropertyChanging()
                _fBeginSubGID = value
                Me.sendPropertyChanged("fBeginSubGID")
            End If
        End Set
    End Property

    Private _fEndSubGID As Guid
    <DBField>
    Public Property fEndSubGID As Guid Implements ITankTaskDataHostView.fEndSubGID, DalnoLix.HostSide.ITankTaskDataHostView.fEndSubGID
        Get
            Return _fEndSubGID
        End Get
        Set(value As Guid)
            If _fEndSubGID <> value Then
                Me.sendPropertyChanging()
                _fEndSubGID = value
                Me.sendPropertyChanged("fEndSubGID")
            End If
        End Set
    End Property

    Private _fRemindGID As Guid?
    ''' <summary>
    ''' 关联提醒ID
    ''' </summary>
    <DBField, DBReadSubset("fRemindGID")>
    Public Property fRemindGID As Guid? Implements ITankTaskDataHostView.fRemindGID, DalnoLix.HostSide.ITankTaskDataHostView.fRemindGID
        Get
            Return _fRemindGID
        End Get
        Set(value As Guid?)
            ' A Guid? holding Guid.Empty is a value, not Nothing. Moving from Nothing to
            ' Guid.Empty therefore notifies, while Nothing to Nothing does not. The property also
            ' carries a DBReadSubset named fRemindGID.
            If Not _fRemindGID.Equals(value) Then
                Me.sendPropertyChanging()
                _fRemindGID = value
                Me.sendPropertyChanged("fRemindGID")
            End If
        End Set
    End Property

    Private _fProductName As String
    ''' <summary>
    ''' 产品变化
    ''' </summary>
    <DBField(50)>
    Public Property fProductName As String Implements ITankTaskDataHostView.fProductName, DalnoLix.HostSide.ITankTaskDataHostView.fProductName
        Get
            Return _fProductName
        End Get
        Set(value As String)
            If Not String.Equals(_fProductName, value) Then
                Me.sendPropertyChanging()
                _fProductName = value
                Me.sendPropertyChanged("fProductName")
            End If
        End Set
    End Property

    Private _fWaste As Decimal
    ''' <summary>
    ''' 废品
    ''' </summary>
    <DBField>
    Public Property fWaste As Decimal Implements ITankTaskDataHostView.fWaste, DalnoLix.HostSide.ITankTaskDataHostView.fWaste
        Get
            Return _fWaste
        End Get
        Set(value As Decimal)
            ' Decimal equality ignores scale. Replacing 1.0 with 1.00 counts as no change, so the
            ' stored scale stays 1.0 and nothing is raised.
            If _fWaste <> value Then
                Me.sendPropertyChanging()
                _fWaste = value
                Me.sendPropertyChanged("fWaste")
            End If
        End Set
    End Property

    Private _fBookAmount As Decimal?
    ''' <summary>
    ''' 记账量
    ''' </summary>
    <DBField>
    Public Property fBookAmount As Decimal? Implements ITankTaskDataHostView.fBookAmount, DalnoLix.HostSide.ITankTaskDataHostView.fBookAmount
        Get
            Return _fBookAmount
        End Get
        Set(value As Decimal?)
            ' There is no equality check here, so every assignment notifies, including Nothing
            ' over Nothing and an equal amount. This differs from the other Decimal setters in the
            ' class.
            Me.sendPropertyChanging()
            _fBookAmount = value
            Me.sendPropertyChanged("fBookAmount")
        End Set
    End Property

    ''' <summary>
    ''' 财务帐目标识
    ''' </summary>
    <DBField(50)>
    Public Property fBookCode As String Implements ITankTaskDataHostView.fBookCode, DalnoLix.HostSide.ITankTaskDataHostView.fBookCode

    Private _fBookByFieldType As String
    ''' <summary>
    ''' 记入的帐目类型
    ''' </summary>
    <DBField(50)>
    Public Property fBookByFieldType As String Implements ITankTaskDataHostView.fBookByFieldType, DalnoLix.HostSide.ITankTaskDataHostView.fBookByFieldType
        Get
            Return _fBookByFieldType
        End Get
        Set(value As String)
            ' This setter is unconditional like fBookAmount's, so each assignment raises both
            ' notifications. The neighbouring fBookCode and fAppGID are auto-properties and raise
            ' none; fAppGID starts at Guid.Empty and also belongs to the fEndFlag and
            ' byAppAndTankGID conditions.
            Me.sendPropertyChanging()
            _fBookByFieldType = value
            Me.sendPropertyChanged("fBookByFieldType")
        End Set
    End Property

    ''' <summary>
    ''' 数据来源ID
    ''' </summary>
    <DBField, DBCondition("fEndFlag"), DBCondition("byAppAndTankGID")>
    Public Property fAppGID As Guid = Guid.Empty Implements ITankTaskDataHostView.fAppGID, DalnoLix.HostSide.ITankTaskDataHostView.fAppGID

    Private _fRemark As String
    ''' <summary>
    ''' 备注
    ''' </summary>
    <DBField(250)>
    Public Property fRemark As String Implements ITankTaskDataHostView.fRemark, DalnoLix.HostSide.ITankTaskDataHostView.fRemark
        Get
            Return _fRemark
        End Get
        Set(value As String)
            ' The remark column allows up to 250 characters, per its DBField argument. The setter
            ' applies the same Nothing-aware comparison as the other strings.
            If Not String.Equals(_fRemark, value) Then
                Me.sendPropertyChanging()
                _fRemark = value
                Me.sendPropertyChanged("fRemark")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The three user data columns are auto-properties with 250-length fields. Writes to them never
    ''' raise change notifications, so listeners relying on those events will not see edits here.
    ''' </summary>
    <DBField(250)>
    Public Property fUserData1 As String Implements ITankTaskDataHostView.fUserData1, DalnoLix.HostSide.ITankTaskDataHostView.fUserData1
    <DBField(250)>
    Public Property fUserData2 As String Implements ITankTaskDataHostView.fUserData2, DalnoLix.HostSide.ITankTaskDataHostView.fUserData2
    <DBField(250)>
    Public Property fUserData3 As String Implements ITankTaskDataHostView.fUserData3, DalnoLix.HostSide.ITankTaskDataHostView.fUserData3

    ''' <summary>
    ''' The Decimal change columns from here through fTotalMassChange all use compare-then-notify
    ''' setters. Nothing in this class computes them from the snapshots; they hold whatever value is
    ''' assigned.
    ''' </summary>
    Private _fLevelChange As Decimal
    ''' <summary>
    ''' 任务所跟原始任务的数量差（标准质量）
    ''' </summary>
    <DBField>
    Public Property fLevelChange As Decimal Implements ITankTaskDataHostView.fLevelChange, DalnoLix.HostSide.ITankTaskDataHostView.fLevelChange
        Get
            Return _fLevelChange
        End Get
        Set(value As Decimal)
            If _fLevelChange <> value Then
                Me.sendPropertyChanging()
                _fLevelChange = value
                Me.sendPropertyChanged("fLevelChange")
            End If
        End Set
    End Property

    Private _fProductTemChange As Decimal
    ''' <summary>
    ''' 任务所产品平均温度变化
    ''' </summary>
    <DBField>
    Public Property fProductTemChange As Decimal Implements ITankTaskDataHostView.fProductTemChange, DalnoLix.HostSide.ITankTaskDataHostView.fProductTemChange
        Get
            Return _fProductTemChange
        End Get
        Set(value As Decimal)
            If _fProductTemChange <> value Then
                Me.sendPropertyChanging()
                _fProductTemChange = value
                Me.sendPropertyChanged("fProductTemChange")
            End If
        End Set
    End Property

    Private _fproductDensityChange As Decimal
    ''' <summary>
    ''' The notification name keeps the lowercase p of this property's name, and a listener that
    ''' matches on names must use the same spelling.
    ''' </summary>
    Public Property fproductDensityChange As Decimal Implements ITankTaskDataHostView.fproductDensityChange, DalnoLix.HostSide.ITankTaskDataHostView.fproductDensityChange
        Get
            Return _fproductDensityChange
        End Get
        Set(value As Decimal)
            If _fproductDensityChange <> value Then
                Me.sendPropertyChanging()
                _fproductDensityChange = value
                Me.sendPropertyChanged("fproductDensityChange")
            End If
        End Set
    End Property

    Private _fGOVChange As Decimal
    ''' <summary>
    ''' 产品毛体积变化
    ''' </summary>
    <DBField>
    Public Property fGOVChange As Decimal Implements ITankTaskDataHostView.fGOVChange, DalnoLix.HostSide.ITankTaskDataHostView.fGOVChange
        Get
            Return _fGOVChange
        End Get
        Set(value As Decimal)
            If _fGOVChange <> value Then
                Me.sendPropertyChanging()
                _fGOVChange = value
                Me.sendPropertyChanged("fGOVChange")
            End If
        End Set
    End Property

    Private _fGSVChange As Decimal
    ''' <summary>
    ''' 产品净体积变化
    ''' </summary>
    <DBField>
    Public Property fGSVChange As Decimal Implements ITankTaskDataHostView.fGSVChange, DalnoLix.HostSide.ITankTaskDataHostView.fGSVChange
        Get
            Return _fGSVChange
        End Get
        Set(value As Decimal)
            If _fGSVChange <> value Then
                Me.sendPropertyChanging()
                _fGSVChange = value
                Me.sendPropertyChanged("fGSVChange")
            End If
        End Set
    End Property

    Private _fNSVChange As Decimal
    ''' <summary>
    ''' 产品标准体积变化
    ''' </summary>
    <DBField>
    Public Property fNSVChange As Decimal Implements ITankTaskDataHostView.fNSVChange, DalnoLix.HostSide.ITankTaskDataHostView.fNSVChange
        Get
            Return _fNSVChange
        End Get
        Set(value As Decimal)
            If _fNSVChange <> value Then
                Me.sendPropertyChanging()
                _fNSVChange = value
                Me.sendPropertyChanged("fNSVChange")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The remaining mass and volume change columns follow the same pattern, in which an equal
    ''' Decimal, scale aside, raises nothing.
    ''' </summary>
    Private _fTGSVChange As Decimal
    <DBField>
    Public Property fTGSVChange As Decimal Implements ITankTaskDataHostView.fTGSVChange, DalnoLix.HostSide.ITankTaskDataHostView.fTGSVChange
        Get
            Return _fTGSVChange
        End Get
        Set(value As Decimal)
            If _fTGSVChange <> value Then
                Me.sendPropertyChanging()
                _fTGSVChange = value
                Me.sendPropertyChanged("fTGSVChange")
            End If
        End Set
    End Property

    Private _fMassInAirChange As Decimal
    <DBField>
    Public Property fMassInAirChange As Decimal Implements ITankTaskDataHostView.fMassInAirChange, DalnoLix.HostSide.ITankTaskDataHostView.fMassInAirChange
        Get
            Return _fMassInAirChange
        End Get
        Set(value As Decimal)
            If _fMassInAirChange <> value Then
                Me.sendPropertyChanging()
                _fMassInAirChange = value
                Me.sendPropertyChanged("fMassInAirChange")
            End If
        End Set
    End Property

    Private _fTotalMassChange As Decimal
    <DBField>
    Public Property fTotalMassChange As Decimal Implements ITankTaskDataHostView.fTotalMassChange, DalnoLix.HostSide.ITankTaskDataHostView.fTotalMassChange
        Get
            Return _fTotalMassChange
        End Get
        Set(value As Decimal)
            If _fTotalMassChange <> value Then
                Me.sendPropertyChanging()
                _fTotalMassChange = value
                Me.sendPropertyChanged("fTotalMassChange")
            End If
        End Set
    End Property

    Private _fAutoTask As Boolean
    ''' <summary>
    ''' 是否为自动生成的任务
    ''' </summary>
    <DBField>
    Public Property fAutoTask As Boolean Implements ITankTaskDataHostView.fAutoTask, DalnoLix.HostSide.ITankTaskDataHostView.fAutoTask
        Get
            Return _fAutoTask
        End Get
        Set(value As Boolean)
            ' This flag uses the same compare-then-notify setter as the other Boolean columns.
            If _fAutoTask <> value Then
                Me.sendPropertyChanging()
                _fAutoTask = value
                Me.sendPropertyChanged("fAutoTask")
            End If
        End Set
    End Property

    Private _fContextTank As String
    <DBField(250)>
    Public Property fContextTank As String Implements ITankTaskDataHostView.fContextTank, DalnoLix.HostSide.ITankTaskDataHostView.fContextTank
        Get
            Return _fContextTank
        End Get
        Set(value As String)
            ' The context tank text uses the same Nothing-aware comparison as the other strings,
            ' with room for 250 characters.
            If Not String.Equals(_fContextTank, value) Then
                Me.sendPropertyChanging()
                _fContextTank = value
                Me.sendPropertyChanged("fContextTank")
            End If
        End Set
    End Property

    Private _fContextGID As Guid
    <DBField>
    Public Property fContextGID As Guid Implements ITankTaskDataHostView.fContextGID, DalnoLix.HostSide.ITankTaskDataHostView.fContextGID
        Get
            Return _fContextGID
        End Get
        Set(value As Guid)
            ' The context Guid is compared by value like the other Guid columns.
            If _fContextGID <> value Then
                Me.sendPropertyChanging()
                _fContextGID = value
                Me.sendPropertyChanged("fContextGID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' 任务的开始快照
    ''' </summary>
    Public Property mBeginSnapeData As DalnoLix.HostSide.ITankSnapeDataHostView Implements DalnoLix.HostSide.ITankTaskDataHostView.mBeginSnapeData

    ''' <summary>
    ''' 任务结束快照
    ''' </summary>
    Public Property mEndSnapeData As DalnoLix.HostSide.ITankSnapeDataHostView Implements DalnoLix.HostSide.ITankTaskDataHostView.mEndSnapeData

#Region "redirect property"

    ''' <summary>
    ''' The snapshots under DalnoLix.Contracts.TankMonitor's view of a task (which View_TankTask's IView_TankTask inherits); the
    ''' host (the tank monitor and the add-in pipeline) sets and reads them under HostSide's.
    ''' </summary>
    Private Property mBeginSnapeData1 As ITankSnapeDataHostView Implements ITankTaskDataHostView.mBeginSnapeData
        Get
            ' This returns the HostSide-typed snapshot under the Contracts type. Both interface
            ' views therefore reach one stored object rather than separate copies.
            Return Me.mBeginSnapeData
        End Get
        Set(value As ITankSnapeDataHostView)
            ' Only an object that also implements HostSide's ITankSnapeDataHostView can be kept,
            ' because the value lands in the HostSide-typed property. Nothing passes through and
            ' clears the begin snapshot for both views.
            Me.mBeginSnapeData = value
        End Set
    End Property

    Private Property mEndSnapeData1 As ITankSnapeDataHostView Implements ITankTaskDataHostView.mEndSnapeData
        Get
            ' This is the same redirect for the end snapshot, sharing storage with mEndSnapeData.
            Return Me.mEndSnapeData
        End Get
        Set(value As ITankSnapeDataHostView)
            Me.mEndSnapeData = value
        End Set
    End Property

    ''' <summary>
    ''' This property is private, so the Integer form is reachable only through the Contracts
    ''' interface. The getter yields the enum's underlying number, and the setter turns the number
    ''' back into StatusEnum without checking it against the named members. For example, writing 99
    ''' stores 99.
    ''' </summary>
    Private Property fStatus1 As Integer Implements ITankTaskDataHostView.fStatus
        Get
            Return Me.fStatus
        End Get
        Set(value As Integer)
            ' Assigning through Me.fStatus rather than _fStatus keeps the equality check and both
            ' notifications for Integer writes.
            Me.fStatus = value
        End Set
    End Property

    Private Property fTaskType1 As Integer Implements ITankTaskDataHostView.fTaskType
        Get
            Return Me.fTaskType
        End Get
        Set(value As Integer)
            ' This goes through the fTaskType setter, which has no equality check. Every Integer
            ' write from the Contracts view therefore notifies, even when it repeats the current
            ' number.
            Me.fTaskType = value
        End Set
    End Property

#End Region

#Region "IEntityBase"
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        ' This override only forwards to the base class and releases nothing of its own.
        Call MyBase.Dispose(pDisposing)
    End Sub

    Public Overrides Function Clone() As Object
        ' Clone builds a fresh instance first, so the copy starts out as an ordinary new entity of
        ' the concrete type.
        Dim oEntity As New TM_Data_TankTask()
        ' copyTo fills the new entity from this one, using the concrete type as the set of members
        ' to copy.
        Me.copyTo(oEntity, GetType(TM_Data_TankTask), False, False)
        ' Each snapshot is replaced with its own cloneSnapeData result, so the copy does not share
        ' snapshot objects with the source. When a snapshot is Nothing, this step is skipped and
        ' the copy keeps whatever copyTo left there.
        If Me.mBeginSnapeData IsNot Nothing Then oEntity.mBeginSnapeData = Me.mBeginSnapeData.cloneSnapeData()
        If Me.mEndSnapeData IsNot Nothing Then oEntity.mEndSnapeData = Me.mEndSnapeData.cloneSnapeData()
        Return oEntity
    End Function

#End Region

End Class

''' <summary>
''' This class declares no members of its own. In this file its only use is as the type argument to
''' the entity's base class, which ties TM_Data_TankTask to it as its extension type.
''' </summary>
Public Class TM_Data_TankTaskExtend
    Inherits Lorvinix.DBProxy.ExtendBase
End Class
