' Holds an in-memory product list loaded through ProductDBAccess, and guards every read and write
' of it with one reader-writer lock. Lookups take the read lock and return new lists. load and
' save take the write lock. init subscribes to a shared data-changed event and then loads once.
' Each later event reloads the list and raises eChanged. Dispose unsubscribes, empties the list
' and disposes the lock. Subclasses supply run.
Imports System.Threading
Imports Lorvinix.DBProxy.DBArmor

Public MustInherit Class ProductManagerBase

    Implements ISoldier, ISecretary


#Region "数据"
    ''' <summary>
    ''' load replaces this reference rather than refilling the existing list, so a list obtained
    ''' before a reload still holds the old entities.
    ''' </summary>
    Protected _ProductList As New List(Of ProductEntity)

    ''' <summary>
    ''' One lock covers both the list reference and its contents. Its writers are load, save and
    ''' Dispose.
    ''' </summary>
    Protected mRWLockProduct As New ReaderWriterLockSlim

#End Region


#Region "获取"
    ''' <summary>
    ''' Returns the first entry whose GoodsID equals pName, or Nothing when the list is empty or no
    ''' entry matches. Any exception, including one from taking the lock, is logged and also yields
    ''' Nothing.
    ''' </summary>
    Public Function getProductByName(pName As String) As ProductEntity
        Try
            mRWLockProduct.EnterReadLock()
            Try
                If _ProductList Is Nothing OrElse _ProductList.Count <= 0 Then
                    Return Nothing
                End If
                Return _ProductList.Find(Function(p) p.GoodsID = pName)
            Finally
                mRWLockProduct.ExitReadLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a new list under the read lock, so callers can enumerate it while load swaps the
    ''' underlying list. The entities themselves are shared, not copied.
    ''' </summary>
    Public Overridable Function getProductList() As List(Of ProductEntity)
        mRWLockProduct.EnterReadLock()
        Try
            Return (From p In _ProductList Select p).ToList
        Finally
            mRWLockProduct.ExitReadLock()
        End Try
    End Function


    ''' <summary>
    ''' Returns the GoodsID of every product in list order, or a fresh empty list when there are
    ''' none, so callers never receive Nothing.
    ''' </summary>
    Public Function loadProductNameList() As List(Of String)
        mRWLockProduct.EnterReadLock()
        Try
            If _ProductList IsNot Nothing AndAlso _ProductList.Count > 0 Then
                Return (From p In _ProductList Select p.GoodsID).ToList()
            End If
        Finally
            mRWLockProduct.ExitReadLock()
        End Try

        ' Reached only when the list was Nothing or empty, after the Finally has already released
        ' the read lock.
        Return New List(Of String)
    End Function


    ''' <summary>
    ''' Works like loadProductNameList but keeps only products whose GoodsType equals pClass. For
    ''' example, with types 1, 2, 1 and pClass 1, two IDs are returned.
    ''' </summary>
    Public Function loadProductNameListByClass(pClass As Integer) As List(Of String)
        mRWLockProduct.EnterReadLock()
        Try
            If _ProductList IsNot Nothing AndAlso _ProductList.Count > 0 Then
                Return (From p In _ProductList Where p.GoodsType = pClass Select p.GoodsID).ToList()
            End If
        Finally
            mRWLockProduct.ExitReadLock()
        End Try

        Return New List(Of String)
    End Function
#End Region


#Region "实现 ISoldier 的变量及方法"
    Private _mHalt As Boolean
    Private _mInitOK As Boolean

    ''' <summary>
    ''' These are plain flags with no locking. Dispose sets mHalt to True.
    ''' </summary>
    Public Property mHalt() As Boolean Implements ISoldier.mHalt
        Get
            Return _mHalt
        End Get
        Set(value As Boolean)
            _mHalt = value
        End Set
    End Property

    Public Property mInitOK() As Boolean Implements ISoldier.mInitOK
        Get
            Return _mInitOK
        End Get
        Set(value As Boolean)
            _mInitOK = value
        End Set
    End Property

    Public MustOverride Function run() As Boolean Implements ISoldier.run


#End Region

    Public Event eChanged As EventHandler

#Region "初始化"
    Sub New()
        MyBase.New()

    End Sub
    Protected Sub bindEvent()
        ' The event is shared on DbArmorBase(Of ProductEntity), so every subscribed manager
        ' instance receives it. Changes are picked up only after init has run.
        AddHandler DbArmorBase(Of ProductEntity).eManualDataChanged, AddressOf configChanged
    End Sub

    Protected Sub breakEvent()
        ' Without this, the shared event would keep a reference to this instance and still call
        ' load after the lock is disposed.
        RemoveHandler DbArmorBase(Of ProductEntity).eManualDataChanged, AddressOf configChanged

    End Sub

    ''' <summary>
    ''' Subscribes before loading so that a change raised during the first load is not missed.
    ''' Returns True even if load fails, because load's result is ignored.
    ''' </summary>
    Public Overridable Function init() As Boolean Implements ISoldier.init


        bindEvent()

        load()

        Return True
    End Function


    ''' <summary>
    ''' Managed cleanup runs only when called from Dispose(). The lock and list references are
    ''' released in either case, and disposedValue turns repeat calls into no-ops.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' 释放其他状态(托管对象)。
                mHalt = True
                breakEvent()

                Try
                    ' The write lock waits for in-flight readers to finish before the list is
                    ' cleared.
                    mRWLockProduct.EnterWriteLock()
                    Try
                        If _ProductList IsNot Nothing Then
                            _ProductList.Clear()
                        End If
                    Finally
                        mRWLockProduct.ExitWriteLock()
                    End Try
                Catch ex As Exception

                    MyHub.mBase.mDebugLog.writerError(Me, ex)
                End Try
            End If

            ' 释放该对象可能使用的其他资源(非托管对象)。
            If mRWLockProduct IsNot Nothing Then
                mRWLockProduct.Dispose()
            End If
            mRWLockProduct = Nothing

            _ProductList = Nothing
        End If
        disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。

    ' 不要更改此代码。请将清理代码放入上面的 Dispose(disposing As Boolean) 中。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。请将清理代码放入上面的 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region "DB IO"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ''' <summary>
    ''' Replaces _ProductList with the database result under the write lock. On any exception it
    ''' logs and shows the error and returns False, and the previous list stays in place.
    ''' </summary>
    Function load() As Boolean Implements ISecretary.load
        Try
            mRWLockProduct.EnterWriteLock()
            Try
                Using mDBAccess As New ProductDBAccess
                    _ProductList = mDBAccess.getProductList()
                    Return True

                End Using
            Finally
                mRWLockProduct.ExitWriteLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerAlsoShowError(Me, ex, "", "读取产品列表数据时出现错误")
        End Try
    End Function

    ''' <summary>
    ''' Submits the current list while holding the write lock, so no reload can swap it in the
    ''' middle of a submit. Failures are logged and return False.
    ''' </summary>
    Function save() As Boolean Implements ISecretary.save
        Try
            mRWLockProduct.EnterWriteLock()
            Try
                Using mDBAccess As New ProductDBAccess
                    mDBAccess.submit(_ProductList)
                    Return True

                End Using
            Finally
                mRWLockProduct.ExitWriteLock()
            End Try
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Function

    Private Sub configChanged(sender As Object, e As DADataManualChangedEventArgs)
        ' Reloading before raising eChanged means handlers that query this manager already see the
        ' new data.
        Me.load()

        RaiseEvent eChanged(Me, EventArgs.Empty)
    End Sub


#End Region

End Class
