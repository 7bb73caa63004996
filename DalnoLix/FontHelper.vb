''' <summary>
''' Returns a new font with the same family and style and a size shifted by pSizeAdjust; a Nothing
''' base font throws ArgumentException.
''' </summary>
Public Class FontHelper
	''' <summary>
	''' 在原有字体大小上调整
	''' </summary>
	''' <param name="pBaseFont">原始字体</param>
	''' <param name="pSizeAdjust">调整幅度</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function adjustFontSize(ByVal pBaseFont As Font, ByVal pSizeAdjust As Integer) As Font
		If pBaseFont Is Nothing Then Throw New ArgumentException("pBaseFont不能为空")
		' The sum is clamped at 0 and rounded to a whole size, so a 9.75 pt font with adjust 2
		' becomes 12 pt.
		Dim theFontSize As Integer = CInt(Math.Max(0, pBaseFont.Size + pSizeAdjust))
		Return New Font(pBaseFont.FontFamily, theFontSize, pBaseFont.Style)
	End Function
End Class
