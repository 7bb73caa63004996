Public Class SliderHelper

    ''' <summary>
    ''' 设置滑动条值
    ''' </summary>
    ''' <param name="pControl">滑动条控件</param>
    ''' <param name="pNewValue">设置值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As DevComponents.DotNetBar.Controls.Slider, pNewValue As Integer)
        If pControl Is Nothing Then Return
        pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, pNewValue))
    End Sub

    ''' <summary>
    ''' 设置滑动条值
    ''' </summary>
    ''' <param name="pControl">滑动条控件</param>
    ''' <param name="pNewValue">设置值</param>
    ''' <remarks></remarks>
    Public Shared Sub setValue(pControl As DevComponents.DotNetBar.Controls.Slider, pNewValue As Double)
        If pControl Is Nothing Then Return
        ' CInt rounds half to even before clamping, so 2.5 becomes 2. A Double outside the Integer
        ' range throws OverflowException.
        pControl.Value = Math.Min(pControl.Maximum, Math.Max(pControl.Minimum, CInt(pNewValue)))
    End Sub

End Class
