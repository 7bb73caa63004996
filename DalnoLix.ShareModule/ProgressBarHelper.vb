Public Class ProgressBarHelper

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As ProgressBar, pNewValue As Decimal)
        If pControl Is Nothing Then Return
        ' The clamped Decimal is narrowed to the Integer Value with round-half-to-even, so 2.5
        ' becomes 2 and 3.5 becomes 4. Clamping keeps the setter from throwing.
        pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue))
    End Sub

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As ProgressBar, pNewValue As Double)
        ' NaN or infinity throws during conversion, before the clamp.
        setValue(pControl, Convert.ToDecimal(pNewValue))
    End Sub

    ''' <summary>
    ''' 设置控件的新值
    ''' </summary>
    ''' <param name="pControl">更新控件</param>
    ''' <param name="pNewValue">控件里的新值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As ProgressBar, pNewValue As Integer)
        setValue(pControl, Convert.ToDecimal(pNewValue))
    End Sub

End Class
