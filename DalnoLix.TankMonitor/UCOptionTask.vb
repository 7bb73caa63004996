''' <summary>
''' A user control that shows and edits three values held in mModuleMain.mProperty: mAutoTaskEnable,
''' mAutoBeginTaskMinute and mAutoEndTaskMinute. loadData copies them into the controls and only
''' then sets mLoaded. Each edit to one of the three inputs re-applies the enabled state and raises
''' changed, but only once mLoaded is set. saveData writes the values back and can persist them.
''' </summary>
Public Class UCOptionTask


    Public Event changed As EventHandler

    ''' <summary>
    ''' Both parameters are ignored; the six begin/end controls are enabled only while xAutoTask is
    ''' checked.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        Dim enabled As Boolean = xAutoTask.Checked
        xBeginLab.Enabled = enabled
        xBeginMinute.Enabled = enabled
        xBeginUnit.Enabled = enabled
        xEndLab.Enabled = enabled
        xEndMinute.Enabled = enabled
        xEndUnit.Enabled = enabled

    End Sub


    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData()
        xAutoTask.Checked = mModuleMain.mProperty.mAutoTaskEnable
        xBeginMinute.Value = mModuleMain.mProperty.mAutoBeginTaskMinute
        xEndMinute.Value = mModuleMain.mProperty.mAutoEndTaskMinute

        '最后改变装入标记
        mLoaded = True

        '触发检查重绘方法
        checkControl(Me, False)
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        ' Returns before loadData has run, so unloaded default control values never overwrite the
        ' stored settings.
        If mLoaded = False Then Return
        ' Passing True means a failed check throws here, before any property is written.
        checkReady(True)

        '写入实体类
        mModuleMain.mProperty.mAutoTaskEnable = xAutoTask.Checked
        mModuleMain.mProperty.mAutoBeginTaskMinute = xBeginMinute.Value
        mModuleMain.mProperty.mAutoEndTaskMinute = xEndMinute.Value

        '写入物理储存
        If pSaveToStorage = True Then
            ' When pSaveToStorage is False, the new values stay only in mProperty.
            mModuleMain.mProperty.save()
        End If

        '触发画面重绘
        checkControl(Me, False)

    End Sub


    Private Sub FrmOptionTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return
        loadData()
    End Sub

    Private Sub xAutoTask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAutoTask.CheckedChanged
        ' Setting the controls inside loadData fires this handler; mLoaded is still False then, so
        ' the initial load raises no changed event.
        If Me.DesignMode = True OrElse mLoaded = False Then Return

        '触发检查重绘方法,并触发事件
        checkControl(sender, True)
        RaiseEvent changed(sender, e)

    End Sub

    Private Sub xBeginMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBeginMinute.ValueChanged
        If Me.DesignMode = True OrElse mLoaded = False Then Return

        '触发检查重绘方法,并触发事件
        checkControl(sender, True)
        RaiseEvent changed(sender, e)

    End Sub

    Private Sub xEndMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xEndMinute.ValueChanged
        If Me.DesignMode = True OrElse mLoaded = False Then Return

        '触发检查重绘方法,并触发事件
        checkControl(sender, True)
        RaiseEvent changed(sender, e)

    End Sub




    Dim _Loaded As Boolean
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
End Class
