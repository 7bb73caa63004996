' Caches the tank configuration rows and looks up a tank, or its name, by GID. The list is loaded
' from Config_TankDBAccess on the first lookup after it has been reset. The data-changed handler
' drops the list so that the next lookup reloads fresh rows. Call init before use so the handler
' is attached, and Dispose afterwards to detach it.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity


Public Class ConfigDataProxy
    Implements IDisposable

    ''' <summary>
    ''' Nothing means the list is not loaded yet or has been invalidated; getTankByGID fills it on
    ''' demand.
    ''' </summary>
    Private _TankConfigList As List(Of DalnoLix.Entity.Config_Tank)

    Public Sub bindEvent()
        ' The event is reached through the type name, so the handler keeps this instance
        ' referenced until breakEvent removes it. Calling bindEvent twice attaches the handler
        ' twice.
        AddHandler Config_TankDBAccess.eAutoDataChanged, AddressOf tankDataChanged
    End Sub
    Public Sub breakEvent()
        RemoveHandler Config_TankDBAccess.eAutoDataChanged, AddressOf tankDataChanged
    End Sub

    Private Sub tankDataChanged(sender As Object, e As DADataAutoChangedEventArgs)
        If _TankConfigList IsNot Nothing AndAlso _TankConfigList.Count > 0 Then
            _TankConfigList.Clear()
        End If
        ' Setting the list to Nothing, not just clearing it, makes the next getTankByGID query the
        ' database again.
        _TankConfigList = Nothing
    End Sub

    Public Function init() As SuccessFailResult
        bindEvent()

        Return SuccessFailResult.mSuccessResult
    End Function

    Public Function getTankNameByGID(pTankGID As Guid) As SuccessFailResult(Of String)
        Dim liResult = getTankByGID(pTankGID)
        ' On success the name comes from fTankName; any other outcome is converted with an empty
        ' string as its value.
        If liResult.mResult = EMSuccessFail.resultSuccess Then
            Return liResult.toSuccessFailResult(Of String)(liResult.mValue.fTankName)
        Else
            Return liResult.toSuccessFailResult(Of String)("")
        End If
    End Function

    Public Function getTankByGID(pTankGID As Guid) As SuccessFailResult(Of DalnoLix.Entity.Config_Tank)
        If _TankConfigList Is Nothing Then
            Using lTankDB As New Config_TankDBAccess
                _TankConfigList = lTankDB.mFunctions.getAllList("")
            End Using
        End If

        ' A load that returns Nothing or no rows gives a do-nothing result, not a failure. Only a
        ' GID missing from the loaded rows fails.
        If _TankConfigList Is Nothing Then
            Return SuccessFailResult(Of DalnoLix.Entity.Config_Tank).mDoNothingResult
        Else
            If _TankConfigList.Count = 0 Then
                Return SuccessFailResult(Of DalnoLix.Entity.Config_Tank).mDoNothingResult
            End If

            Dim lTank = _TankConfigList.FirstOrDefault(Function(p) p.mGID = pTankGID)
            If lTank Is Nothing Then
                Return SuccessFailResult(Of DalnoLix.Entity.Config_Tank).createFailResult("没有相关记录")
            Else
                Return SuccessFailResult(Of DalnoLix.Entity.Config_Tank).createSuccessResult(lTank)
            End If
        End If

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 检测冗余的调用

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' breakEvent runs only on the first Dispose(True), so disposing again does not try
                ' to remove the handler a second time.
                breakEvent()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
    End Sub
#End Region

End Class
