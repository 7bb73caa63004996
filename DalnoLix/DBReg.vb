' Holds application settings in an in-memory typed table keyed by owner GID, class text and name,
' loaded from and saved to the database over the base connection. A grade chooses the owner GID,
' so one class and name can hold separate values for the program, this machine or the user.
' setValue and getValue work on the in-memory rows only; save writes the pending changes and
' Dispose calls it. The table must exist before any get or set, which init or a load call ensures.
Imports Lorvinix.DBProxy

Public Class DBReg
    Implements IArm, ISecretary

    Private mRegTable As DSAppReg.AppRegDataTable

    Public Enum GradeEnum
        '最低级，注册属于用户个人
        personGrade = 1
        '注册属于部门
        departGrade = 2
        '注册属于所有用户
        allGrade = 8
        '注册属于本机注册
        localMachine = 16
        ' The grades as the output module (DalnoLix.TankMonitorFacade) names them: its settings hold for this machine or
        ' for the whole program.
        Machine = localMachine
        Program = allGrade
        ' The plug-in (DalnoLix.Extends.TallaRex) names the grades by their place: the third is the whole program's.
        _3 = allGrade
    End Enum

    ''' <summary>
    ''' Serialises table access: setValue, getValue, loadReg and save take it, while init and
    ''' Dispose do not.
    ''' </summary>
    Private mLock As New Object
    Private _RegOwner As New List(Of Guid)

    '''<summary>
    '''根据值类型获取指定的身份标识
    '''</summary>
    Private Function getRegOwnerByGrade(Optional ByVal eGrade As GradeEnum = GradeEnum.allGrade) As Guid
        ' allGrade and departGrade both give Guid.Empty, so values of those two grades share one
        ' row per class and name; the Machine and Program aliases land on the localMachine and
        ' allGrade cases. Any other number gets a fresh Guid on each call, so no two calls share
        ' that owner.
        Select Case eGrade
            Case GradeEnum.allGrade
                Return Guid.Empty
            Case GradeEnum.departGrade
                '部门级
                Return Guid.Empty
            Case GradeEnum.personGrade
                '用户个人
                Return MyHub.mBase.user.userGID
            Case GradeEnum.localMachine
                '本地机器
                Return MyHub.mBase.machineGID
            Case Else
                Return System.Guid.NewGuid
        End Select
    End Function

    Public Function setValue(ByVal pClass As Guid, _
                             ByVal pName As String, _
                             ByVal pValue As Object, _
                             ByVal eGrade As GradeEnum) As Boolean
        SyncLock mLock
            ' The limit applies to the text form: a 201-character value returns False and changes
            ' nothing, while 200 characters are stored.
            If (pValue.ToString.Length > 200) Then
                Return False
            End If
            Dim mOwner As Guid = getRegOwnerByGrade(eGrade)
            ' The class is kept as the Guid's text, which is the form the string-class getValue
            ' overloads must pass to find the same row.
            Dim mReg As DSAppReg.AppRegRow = Me.mRegTable.FindByfOwnerGIDfRegClassfRegName(mOwner, pClass.ToString, pName)
            If (mReg Is Nothing) Then
                mReg = Me.mRegTable.NewAppRegRow()
                mReg.fGID = Guid.NewGuid
                mReg.fOwnerGID = mOwner
                mReg.fRegClass = pClass.ToString
                mReg.fRegName = pName
                mReg.fRegValue = pValue.ToString
                mReg.fUpdateTime = Now
                mReg.fUpdator = MyHub.mBase.mUserName
                ' The new row stays Added, and an edited row stays Modified, until save writes it
                ' to the database.
                Me.mRegTable.AddAppRegRow(mReg)
                Return True
            Else
                mReg.fRegValue = pValue.ToString
                mReg.fUpdateTime = Now
                mReg.fUpdator = MyHub.mBase.mUserName
                Return True
            End If
        End SyncLock
    End Function


    Public Function setValue(ByVal pName As String, _
                             ByVal pValue As Object, _
                             ByVal eGrade As GradeEnum) As Boolean
        ' Guid.Empty here matches the Guid.Empty.ToString class used by the class-less getValue
        ' overloads, so those pairs reach the same row.
        Return Me.setValue(Guid.Empty, pName, pValue, eGrade)
    End Function

    '''<summary>
    '''默认设置一个全局性的注册值
    '''</summary>
    Public Function setValue(ByVal pName As String, _
                             ByVal pValue As Object) As Boolean
        Return Me.setValue(pName, pValue, GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As String) As String
        Return Me.getValue(name, defaultValue, GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, _
                             ByVal defaultValue As String, _
                             ByVal eGrade As GradeEnum) As String
        Return Me.getValue(Guid.Empty.ToString, name, defaultValue, eGrade)
    End Function

    Public Function getValue(ByVal name As String, _
                             ByVal defaultValue As Double, _
                             ByVal eGrade As GradeEnum) As Double
        Return Me.getValue(Guid.Empty.ToString, name, defaultValue, eGrade)
    End Function

    Public Function getValue(ByVal pClass As String, _
                             ByVal name As String, _
                             ByVal defaultValue As String, _
                             ByVal eGrade As GradeEnum) As String
        SyncLock mLock
            Dim mOwner As Guid = getRegOwnerByGrade(eGrade)
            Dim mReg As DSAppReg.AppRegRow = Me.mRegTable.FindByfOwnerGIDfRegClassfRegName(mOwner, pClass, name)
            ' A stored value wins even when it is empty text; the default applies only when no row
            ' matches, for example a personGrade read before any full load or set.
            If Not (mReg Is Nothing) Then
                Return mReg.fRegValue
            Else
                If Not (defaultValue Is Nothing) Then
                    Return defaultValue
                Else
                    Return CStr(Me.mRegTable.fRegValueColumn.DefaultValue)
                End If
            End If
        End SyncLock
    End Function

    Public Function getValue(ByVal pClass As String, _
                             ByVal name As String, _
                             ByVal defaultValue As Boolean, _
                             ByVal eGrade As GradeEnum) As Boolean
        ' Defaults travel as text and are parsed back: with no row, True becomes "True" and CBool
        ' returns True; stored text that will not parse throws InvalidCastException.
        Return CBool(Me.getValue(pClass, name, defaultValue.ToString, eGrade))
    End Function

    Public Function getValue(ByVal pClass As String, _
                             ByVal name As String, _
                             ByVal defaultValue As Double, _
                             ByVal eGrade As DalnoLix.DBReg.GradeEnum) As Double
        Return CDbl(Me.getValue(pClass, name, defaultValue.ToString, eGrade))
    End Function

    Public Function getValue(ByVal pClass As String, _
                             ByVal name As String, _
                             ByVal defaultValue As Integer, _
                             ByVal eGrade As DalnoLix.DBReg.GradeEnum) As Integer
        ' With no row, a default of 3 goes out as "3" and CInt returns 3; a stored "2.5" returns
        ' 2, as CInt rounds halves to even.
        Return CInt(Me.getValue(pClass, name, defaultValue.ToString, eGrade))
    End Function

    '''<summary>
    '''加载全局注册表
    '''</summary>
    Public Sub loadGlobalReg()
        ' False keeps user owners out, so only program-wide and machine rows are loaded.
        Me.loadReg(False)
    End Sub

    '''<summary>
    '''加载注册表
    '''</summary>
    Public Sub loadReg(ByVal pAll As Boolean)
        ' The owner list is rebuilt inside the lock, so each load reflects the current machine
        ' and user.
        SyncLock mLock
        Me._RegOwner = New System.Collections.Generic.List(Of Guid)
        Me._RegOwner.Add(Guid.Empty)
        Me._RegOwner.Add(MyHub.mBase.machineGID)
        ' Only a full load lets the user object add its GIDs, so stored personGrade values are
        ' read only after loadReg(True).
        If (pAll) Then Call MyHub.mBase.user.addGID(Me._RegOwner)
            If (Me.mRegTable Is Nothing) Then
                Me.mRegTable = New DSAppReg.AppRegDataTable
            Else
                ' Clearing drops every row, unsaved changes included, so call save first to keep
                ' them.
                Me.mRegTable.Clear()
            End If
            Using mAgt As New SqlAgent(MyHub.mBase.connection)
                mAgt.addSelectFromTable(Me.mRegTable)
                ' The select keeps only rows whose owner is in the list: Guid.Empty, the machine
                ' GID and, on a full load, the user's GIDs.
                mAgt.addDBCondition(Me.mRegTable.fOwnerGIDColumn.ColumnName, ConditionParameter.createDBInList(Me._RegOwner), CompareType.In, "")
                mAgt.selectToTable(Me.mRegTable, Me.mRegTable.TableName)
            End Using
        End SyncLock
    End Sub

    Public Sub loadUserReg(ByVal eGrade As GradeEnum)
        ' eGrade is ignored; this is always a full load.
        Me.loadReg(True)
    End Sub

    Public Function init() As Boolean Implements IArm.init
        If Me.mRegTable Is Nothing Then
            Me.mRegTable = New DSAppReg.AppRegDataTable
        End If
        Me.load()
        Return True
    End Function

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                '需要释放的资源
                If Not (MyHub.mBase.mInitOK) Then
                Else
                    ' Saving needs an initialized base for its connection, and an empty table is
                    ' not saved.
                    If Not (Me.mRegTable Is Nothing) AndAlso (Me.mRegTable.Count > 0) Then
                        Me.save()
                    End If
                End If
                ' disposedValue then stops a second Dispose from saving or disposing again.
                If Not (Me.mRegTable Is Nothing) Then Me.mRegTable.Dispose()
            End If

            ' 需要放弃的非托管资源
            Me.mRegTable = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加了一个 Dispose 代码以正确实现可处置模式。
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请在上面的 Dispose(ByVal disposing) 中放置清理代码。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Private disposedValue As Boolean = False        ' 检测冗余的调用

    Public Function load() As Boolean Implements ISecretary.load
        Me.loadReg(False)
    End Function

    Public Function save() As Boolean Implements ISecretary.save
        SyncLock mLock
            ' GetChanges is Nothing when no row was added, changed or deleted, so an unchanged
            ' table makes no database call.
            If Not (Me.mRegTable.GetChanges Is Nothing) Then
                Using mTa As New DSAppRegTableAdapters.AppRegTableAdapter
                    mTa.Connection = MyHub.mBase.connection
                    mTa.Update(Me.mRegTable)
                End Using
            End If
        End SyncLock
    End Function

End Class
