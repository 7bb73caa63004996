''' <summary>
''' 处理泛型整数控件输入
''' </summary>
''' <remarks></remarks>
Public Class IntegerInputHelper

    ''' <summary>
    ''' 设置整数输入控件值
    ''' </summary>
    ''' <param name="pControl">控件</param>
    ''' <param name="pNewValue">新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As DevComponents.Editors.IntegerInput, pNewValue As Integer)
        If pControl Is Nothing Then Return
        ' Clamps into MinValue..MaxValue. With limits 0..100, a value of 150 becomes 100 and -5
        ' becomes 0.
        pControl.Value = Math.Min(pControl.MaxValue, Math.Max(pControl.MinValue, pNewValue))
    End Sub

End Class
