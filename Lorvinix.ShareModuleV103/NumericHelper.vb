''' <summary>
''' Clamps values into a NumericUpDown's range and converts loosely typed objects to Double, Decimal
''' or Integer. isNumeric is the gate that every converter and range check calls first, with blank
''' strings treated as non-numeric. Each converter then falls back to zero when pNotNumericAsZero is
''' set. Otherwise it gives NaN, Nothing or an exception depending on its return type.
''' </summary>
Public Class NumericHelper
    Public Shared Sub setInnerValue(pValue As Double, pControl As NumericUpDown)
        ' Clamping first keeps the Value setter from throwing ArgumentOutOfRangeException; CDec
        ' itself throws OverflowException for NaN or Doubles beyond Decimal range.
        pControl.Value = getInnerValue(CDec(pValue), pControl.Maximum, pControl.Minimum)
    End Sub
    Public Shared Function getInnerValue(pValue As Double, pControl As NumericUpDown) As Double
        ' Goes through the Decimal overload with the control's Decimal bounds, then widens back to
        ' Double.
        Return CDbl(getInnerValue(CDec(pValue), pControl.Maximum, pControl.Minimum))
    End Function
    Public Shared Function getInnerValue(pValue As Decimal, pControl As NumericUpDown) As Double
        Return getInnerValue(pValue, pControl.Maximum, pControl.Minimum)
    End Function
    Public Shared Function getInnerValue(pValue As Double, pMax As Double, pMin As Double) As Double
        ' Value 15, max 10, min 0: Min(10, 15) = 10, then Max(0, 10) = 10. When pMin exceeds pMax
        ' the result is pMin, and a NaN value passes through as NaN.
        Return Math.Max(pMin, Math.Min(pMax, pValue))
    End Function
    Public Shared Function getInnerValue(pValue As Decimal, pMax As Decimal, pMin As Decimal) As Decimal
        Return Math.Max(pMin, Math.Min(pMax, pValue))
    End Function
    Public Shared Function isNumeric(pValue As Object, Optional pEmptyAsZero As Boolean = False) As Boolean
        If pValue Is Nothing Then Return False
        Try
            If TypeOf (pValue) Is String Then
                ' Trimming makes a whitespace-only string count as empty.
                Dim lString = CType(pValue, String).Trim
                If String.IsNullOrEmpty(lString) Then
                    ' pEmptyAsZero only changes the answer for blank strings.
                    If pEmptyAsZero Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return Information.IsNumeric(lString)
                End If
            End If
            If TypeOf (pValue) Is Decimal Then Return True
            If TypeOf (pValue) Is Double Then
                Dim d As Double = CType(pValue, Double)
                ' NaN and infinities are rejected even though they are Double values.
                Return Not Double.IsInfinity(d) AndAlso Not Double.IsNaN(d)
            End If
            If TypeOf (pValue) Is Single Then
                Dim d As Single = CType(pValue, Single)
                Return Not Single.IsInfinity(d) AndAlso Not Single.IsNaN(d)
            End If
            Return Information.IsNumeric(pValue)
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 判断是否数字类型成功（Nothing、空字符、NaN）]
    ''' </summary>
    ''' <param name="pValue">转换值</param>
    ''' <param name="pNotNumericAsZero">不为数字类型时是否转换为零（缺省null表示不做处理）</param>
    Public Shared Function getDoubleNumeric(pValue As Object, Optional pNotNumericAsZero As Boolean = False) As Double
        ' Passes False, so a blank string takes the fallback rather than counting as zero.
        If Not isNumeric(pValue, False) Then
            If pNotNumericAsZero Then
                Return 0
            Else
                Return Double.NaN
            End If
        Else
            ' A value that passed isNumeric but still fails conversion takes the same fallback.
            Try
                getDoubleNumeric = Convert.ToDouble(pValue)
            Catch ex As Exception
                If pNotNumericAsZero Then
                    Return 0.0     '处理转换异常，返回零（等于不设置值Double为0）
                Else
                    Return Double.NaN
                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same path as getDoubleNumeric, but the non-zero fallback is Nothing instead of NaN.
    ''' </summary>
    Public Shared Function getNullableDoubleNumeric(pValue As Object, Optional pNotNumericAsZero As Boolean = False) As Nullable(Of Double)
        If Not isNumeric(pValue, False) Then
            If pNotNumericAsZero Then
                Return 0.0
            Else
                Return Nothing
            End If
        Else
            Try
                getNullableDoubleNumeric = Convert.ToDouble(pValue)
            Catch ex As Exception
                If pNotNumericAsZero Then
                    Return 0.0     '处理转换异常，返回零（等于不设置值Double为0）
                Else
                    Return Nothing
                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Decimal has no NaN, so without the zero fallback non-numeric input raises
    ''' InvalidCastException.
    ''' </summary>
    Public Shared Function getDecimalNumeric(pValue As Object, Optional pNotNumericAsZero As Boolean = False) As Decimal
        If Not isNumeric(pValue, False) Then
            If pNotNumericAsZero Then
                Return 0
            Else
                Throw New InvalidCastException("无法转化为Decimal")
            End If
        Else
            Try
                getDecimalNumeric = Convert.ToDecimal(pValue)
            Catch ex As Exception
                If pNotNumericAsZero Then
                    Return 0     '处理转换异常，返回零（等于不设置值Double为0）
                Else
                    ' Conversion errors, such as OverflowException for a Double beyond Decimal
                    ' range, reach the caller.
                    Throw ex
                End If
            End Try
        End If
    End Function
    Public Shared Function getIntNumeric(pValue As Object, Optional pNotNumericAsZero As Boolean = False) As Integer
        If Not isNumeric(pValue, False) Then
            If pNotNumericAsZero Then
                Return 0
            Else
                Throw New InvalidCastException("无法转化为Integer")
            End If
        Else
            Try
                ' Strings pass through Double first, so "3.7" becomes 3.7 and then 4;
                ' Convert.ToInt32 on the raw string would throw FormatException. Halves round to
                ' even, so 2.5 gives 2.
                getIntNumeric = Convert.ToInt32(If(TypeOf pValue Is String, CObj(Convert.ToDouble(pValue)), pValue))
            Catch ex As Exception
                If pNotNumericAsZero Then
                    Return 0     '处理转换异常，返回零（等于不设置值Double为0）
                Else
                    Throw ex
                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' 判断是否是有理数范围内的数字（包含于-32768 至32767）
    ''' </summary>
    Public Shared Function isRationalNumeric(pValue As Object) As Boolean
        ' Default bounds match the Int16 range.
        Return isRationalNumeric(pValue, -32768, 32767)
    End Function
    ''' <summary>
    ''' 判断是否是有理数范围内的数字
    ''' </summary>
    Public Shared Function isRationalNumeric(pValue As Object, pMin As Double, pMax As Double) As Boolean
        If Not isNumeric(pValue, False) Then
            Return False
        Else
            Dim lNumeric = Convert.ToDouble(pValue)
            ' Bounds are inclusive: 32767 passes, 32767.5 fails.
            If lNumeric < pMin OrElse lNumeric > pMax Then Return False
            Return True
        End If
    End Function
End Class
