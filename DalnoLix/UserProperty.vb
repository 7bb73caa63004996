' Holds one user's preferences, at present the page size. init reads the value from the database
' registry at person grade for authenticated users who are not super users, and uses the default
' of 200 for everyone else. save writes the value back and persists the registry. Dispose also
' disposes the UserRule given to the constructor, so this object owns it.
Imports Lorvinix.DBProxy


Public Class UserProperty

    Implements ISecretary, IDisposable, IArm


#Region "私有字段"
    ''' <summary>
    ''' 默认值
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDefault()
        ' Matches the field initializer, so calling init again resets the value.
        mPageSize = 200

    End Sub
#End Region

#Region "公共字段"
    Public mPageSize As Integer = 200


#End Region

    Public Function init() As Boolean Implements IArm.init
        Me.disposedValue = False
        ' Requires the constructor's UserRule; after Dispose sets it to Nothing, init fails.
        If Not Me._User.mSuperUser AndAlso Me._User.Identity.IsAuthenticated Then
            Me.load()
        Else
            Me.setDefault()
        End If

    End Function

    ''' <summary>
    ''' 为定制唯一用户创建的类
    ''' </summary>
    ''' <param name="pUser">定制的用户</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pUser As UserRule)
        Me._User = pUser
    End Sub

#Region "构造函数"
    Private _User As UserRule
#End Region

#Region "IEndurance属性"

    ''' <summary>
    ''' 从持久层加载个性化的数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function load() As Boolean Implements ISecretary.load
        MyHub.mBase.mDBReg.loadReg(True)
        With MyHub.mBase.mDBReg
            ' The fallback passed here is 500, not the 200 used by setDefault.
            mPageSize = MyHub.mBase.mDBReg.getValue(EnumUserProperty.pageSize.ToString, " 500", DBReg.GradeEnum.personGrade)
        End With
    End Function


    ''' <summary>
    ''' 将所有个性化的属性数值持久化到固定元素中
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function save() As Boolean Implements ISecretary.save
        With MyHub.mBase.mDBReg
            ' The value is staged first, and the registry save afterwards persists it.
            .setValue(EnumUserProperty.pageSize.ToString, Me.mPageSize, DBReg.GradeEnum.personGrade)
            .save()
        End With

    End Function
#End Region

#Region "IDisposable"
    Private disposedValue As Boolean = False        ' 检测冗余的调用


    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me._User IsNot Nothing Then
                    ' Only an explicit Dispose call disposes the user; the reference is dropped in
                    ' either case.
                    Me._User.Dispose()
                End If
            End If
            Me._User = Nothing
        End If

        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic 添加此代码是为了正确实现可释放的模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region


End Class
