' Shared helpers that switch Enabled or Visible on a batch of WinForms controls or DotNetBar items
' passed as a ParamArray. ResetEnable overwrites the state outright. setEnableWhenTrue and hide
' can only turn things off: a True argument leaves each item as it already is. Nothing is kept
' between calls, so the methods can run in any order.
Imports DevComponents.DotNetBar
Imports Lorvinix


''' <summary>
''' 控件的辅助函数
''' </summary>
''' <remarks></remarks>
Public Class ControlHelper

    ''' <summary>
    ''' 重置控件的是否可用状态
    ''' </summary>
    ''' <param name="pNewSet"></param>
    ''' <param name="pControls"></param>
    ''' <remarks></remarks>
    Public Shared Sub ResetEnable(pNewSet As Boolean, ParamArray pControls As Control())
        ' A null or empty array does nothing; otherwise every control gets the same value, so True
        ' re-enables controls that were disabled.
        If (pControls IsNot Nothing) AndAlso (pControls.Length > 0) Then
            For Each mControl As Control In pControls
                mControl.Enabled = pNewSet
            Next
        End If

    End Sub


    ''' <summary>
    ''' Same rules as the Control overload, applied to DotNetBar BaseItem entries.
    ''' </summary>
    Public Shared Sub ResetEnable(pNewSet As Boolean, ParamArray pControls As BaseItem())
        If (pControls IsNot Nothing) AndAlso (pControls.Length > 0) Then
            For Each mControl As BaseItem In pControls
                mControl.Enabled = pNewSet
            Next
        End If

    End Sub

    ''' <summary>
    ''' 结尾为true的时候才能用
    ''' </summary>
    ''' <param name="pNewSet"></param>
    ''' <param name="pControls"></param>
    ''' <remarks></remarks>
    Public Shared Sub setEnableWhenTrue(ByVal pNewSet As Boolean, ParamArray pControls As Control())
        If (pControls IsNot Nothing) AndAlso (pControls.Length > 0) Then
            For Each mControl As Control In pControls
                If Not pNewSet Then
                    mControl.Enabled = False
                Else
                    ' Keeps the current state: a disabled control stays disabled even when pNewSet
                    ' is True, so the result is the current Enabled AND pNewSet.
                    mControl.Enabled = If(Not mControl.Enabled, False, pNewSet)
                End If

            Next
        End If
    End Sub

    Public Shared Sub setEnableWhenTrue(ByVal pNewSet As Boolean, ParamArray pControls As BaseItem())
        If (pControls IsNot Nothing) AndAlso (pControls.Length > 0) Then
            For Each mControl As BaseItem In pControls
                If Not pNewSet Then
                    mControl.Enabled = False
                Else
                    mControl.Enabled = If(Not mControl.Enabled, False, pNewSet)
                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' 结尾为true的时候才能显示
    ''' </summary>
    ''' <param name="pCheckedValue">如果存在值，则符合要求</param>
    ''' <param name="pControls"></param>
    ''' <remarks></remarks>
    Public Shared Sub hide(ByVal pCheckedValue As Boolean, ParamArray pControls As BaseItem())
        If (pControls IsNot Nothing) AndAlso (pControls.Length > 0) Then
            For Each mControl As BaseItem In pControls
                If Not pCheckedValue Then
                    mControl.Visible = False
                Else
                    ' As with setEnableWhenTrue, True never shows a hidden item; only False
                    ' changes anything.
                    mControl.Visible = If(Not mControl.Visible, False, pCheckedValue)
                End If

            Next
        End If
    End Sub


End Class
