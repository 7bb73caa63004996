''' <summary>
''' NumericUpDownHelper 由于控件本身不存在自动判定限值功能，故编写本函数超越相关妥协限制
''' </summary>
''' <remarks></remarks>
Public Class NumericUpDownHelper

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As NumericUpDown, pNewValue As Decimal)
        If pControl Is Nothing Then Return
        ' Assigning Value outside Minimum..Maximum throws ArgumentOutOfRangeException. The clamp
        ' avoids it: with limits 0..10, 12.5 becomes 10.
        pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue))
    End Sub

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As NumericUpDown, pNewValue As Double)
        ' Convert.ToDecimal throws OverflowException for NaN, infinity or magnitudes beyond
        ' Decimal, and this happens before any clamping.
        setValue(pControl, Convert.ToDecimal(pNewValue))
    End Sub

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As NumericUpDown, pNewValue As Integer)
        ' Every Integer converts to Decimal exactly.
        setValue(pControl, Convert.ToDecimal(pNewValue))
    End Sub

End Class
