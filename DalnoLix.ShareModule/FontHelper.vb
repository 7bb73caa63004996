''' <summary>
''' 字体处理辅助
''' </summary>
''' <remarks></remarks>
Public Class FontHelper

    ''' <summary>
    ''' 设置新的字体大小
    ''' </summary>
    ''' <param name="pBaseFont">基准字体</param>
    ''' <param name="pSizeAdjust">调整字号大小</param>
    ''' <returns>如果为空则表示无法生成字体</returns>
    ''' <remarks></remarks>
    Public Shared Function adjustFontSize(pBaseFont As Font, pSizeAdjust As Integer) As Font
        If pBaseFont Is Nothing Then
            Throw New ArgumentException(String.Format(My.Resources.rCannotEmptyObjectFmt, "pBaseFont"))
        End If
        ' Size is a Single, and the sum is rounded into an Integer, so fractional sizes snap to
        ' whole points: 9.75 with +2 gives 11.75, stored as 12.
        Dim lNewFontSize As Integer = Math.Max(0, pBaseFont.Size + pSizeAdjust)
        ' If the clamp gave 0, the Font constructor raises ArgumentException, because it accepts
        ' only positive sizes. This overload uses the constructor's defaults for unit and
        ' character set instead of the base font's.
        Return New Font(pBaseFont.FontFamily, lNewFontSize, pBaseFont.Style)
    End Function

    ''' <summary>
    ''' 设置新的字体大小
    ''' </summary>
    ''' <param name="pBaseFont">基准字体</param>
    ''' <param name="pSizeAdjust">调整字号大小</param>
    ''' <returns>如果为空则表示无法生成字体</returns>
    ''' <remarks></remarks>
    Public Shared Function adjustFontSizeWR(pBaseFont As Font, pSizeAdjust As Integer) As SuccessFailResult(Of Font)
        If pBaseFont Is Nothing Then
            Return SuccessFailResult(Of Font).mDoNothing
        End If
        Dim lNewFontSize As Integer = Math.Max(0, pBaseFont.Size + pSizeAdjust)
        ' Only 0 can reach here after the clamp. For example, size 9 with -10 gives 0, and a
        ' DoNothing result is returned instead of building a Font.
        If lNewFontSize <= 0 Then
            Return SuccessFailResult(Of Font).mDoNothing
        End If
        ' Unlike adjustFontSize, the unit, GDI charset and vertical flag of the base font are
        ' carried over.
        Return SuccessFailResult(Of Font).createSuccess(New Font(pBaseFont.FontFamily, lNewFontSize, pBaseFont.Style,
                                                                pBaseFont.Unit, pBaseFont.GdiCharSet, pBaseFont.GdiVerticalFont))
    End Function

    ''' <summary>
    ''' 根据已有的字体,设置一个新的字体格式,其它全保留
    ''' </summary>
    ''' <param name="pBaseFont">当前字体信息</param>
    ''' <param name="pFontStyle">新的字体样式</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function adjustFontStyleWR(pBaseFont As Font, pFontStyle As FontStyle) As SuccessFailResult(Of Font)
        If pBaseFont Is Nothing Then
            Return SuccessFailResult(Of Font).mDoNothing
        End If
        Return SuccessFailResult(Of Font).createSuccess(New Font(pBaseFont.FontFamily, pBaseFont.Size, pFontStyle,
                                                                pBaseFont.Unit, pBaseFont.GdiCharSet, pBaseFont.GdiVerticalFont))
    End Function

    ''' <summary>
    ''' 根据基准长度和当前长度设置字号大小
    ''' </summary>
    ''' <param name="pBaseFont">基准字体</param>
    ''' <param name="pBaseLength">基准字符串数量</param>
    ''' <param name="pRealLength">实际字符串数量</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function adjustFontSizeByLengthWR(pBaseFont As Font, pBaseLength As Integer, pRealLength As Integer) As SuccessFailResult(Of Font)
        ' Each character above the base length shrinks the font by half a point. When passed on,
        ' the adjustment is rounded to an Integer, half to even: 10 vs 13 gives -1.5, which
        ' becomes -2, and 10 vs 11 gives -0.5, which becomes 0.
        Dim lSizeAdjust As Single = (pBaseLength - pRealLength) * 0.5
        Return adjustFontSizeWR(pBaseFont, lSizeAdjust)
    End Function

End Class
