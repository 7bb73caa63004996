''' <summary>
''' Numeric帮助类
''' </summary>
Public Class NumericHelper

    ''' <summary>
    ''' Clamps before assigning because NumericUpDown.Value throws ArgumentOutOfRangeException
    ''' outside Minimum..Maximum; a NaN or infinite pValue still throws in Convert.ToDecimal.
    ''' </summary>
    Public Shared Sub setInnerValue(ByVal pValue As Double, ByVal pControl As NumericUpDown)
        pControl.Value = NumericHelper.getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum)
    End Sub

    ''' <summary>
    ''' Rounds the value through Decimal so it is clamped against the control's own Decimal bounds,
    ''' then returns it as a Double.
    ''' </summary>
    Public Shared Function getInnerValue(ByVal pValue As Double, ByVal pControl As NumericUpDown) As Double
        Return Convert.ToDouble(getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum))
    End Function

    Public Shared Function getInnerValue(ByVal pValue As Decimal, ByVal pControl As NumericUpDown) As Double
        Return Convert.ToDouble(NumericHelper.getInnerValue(pValue, pControl.Maximum, pControl.Minimum))
    End Function

    ''' <summary>
    ''' Clamps pValue into pMin..pMax, with max passed before min: 15 with max 10 and min 0 gives
    ''' Min(10, 15) = 10, then Max(0, 10) = 10. If pMin exceeds pMax the result is always pMin, and
    ''' a NaN passes through unchanged.
    ''' </summary>
    Public Shared Function getInnerValue(ByVal pValue As Double, ByVal pMax As Double, ByVal pMin As Double) As Double
        Return Math.Max(pMin, Math.Min(pMax, pValue))
    End Function

    ''' <summary>
    ''' Decimal form of the clamp, used by the control overloads so the bounds are compared without
    ''' Double rounding.
    ''' </summary>
    Public Shared Function getInnerValue(ByVal pValue As Decimal, ByVal pMax As Decimal, ByVal pMin As Decimal) As Decimal
        Return Math.Max(pMin, Math.Min(pMax, pValue))
    End Function

    ''' <summary>
    ''' pEmptyAsZero only affects strings: a blank or whitespace-only string counts as numeric only
    ''' when it is True. The converters in this class use the default, so they reject blank text.
    ''' </summary>
    Public Shared Function isNumeric(ByVal pValue As Object,
                                     Optional ByVal pEmptyAsZero As Boolean = False) As Boolean
        'Null直接返回False
        If pValue Is Nothing Then
            Return False
        End If
        '值类型判断
        Try
            ' Trimming makes a whitespace-only string take the empty branch below.
            If TypeOf pValue Is String Then
                Dim lValue = CStr(pValue).Trim

                If String.IsNullOrEmpty(lValue) Then
                    If pEmptyAsZero = True Then
                        Return True
                    Else
                        Return False
                    End If
                End If

                Return Microsoft.VisualBasic.IsNumeric(lValue)
            ElseIf TypeOf pValue Is Decimal Then
                Return True
            ElseIf TypeOf pValue Is Double Then
                ' Infinity and NaN are rejected here, so no caller converts them; a NaN would
                ' otherwise slip through isRationalNumeric, because it fails both range
                ' comparisons.
                Dim lValue = CDbl(pValue)
                Return Not Double.IsInfinity(lValue) AndAlso Not Double.IsNaN(lValue)
            ElseIf TypeOf pValue Is Single Then
                Dim lValue = CSng(pValue)
                Return Not Single.IsInfinity(lValue) AndAlso Not Single.IsNaN(lValue)
            End If

            ' Other types, such as Integer or Long, fall through to the Visual Basic IsNumeric
            ' test.
            Return Microsoft.VisualBasic.IsNumeric(pValue)

        Catch lEx As Exception
            ' Any exception raised during the check counts as not numeric.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns NaN for anything isNumeric rejects or Convert cannot convert, or 0 when
    ''' pNotNumericAsZero is set; a blank string therefore gives NaN by default.
    ''' </summary>
    Public Shared Function getDoubleNumeric(ByVal pValue As Object,
                                            Optional ByVal pNotNumericAsZero As Boolean = False) As Double
        '无法转化为Double的情况
        If Not isNumeric(pValue) Then
            If pNotNumericAsZero Then
                Return 0.00
            Else
                Return Double.NaN
            End If
        End If
        '转化为Double    
        Try
            Return Convert.ToDouble(pValue)
        Catch lEx As Exception
            If pNotNumericAsZero Then
                Return 0.00
            Else
                Return Double.NaN
            End If
        End Try
    End Function

    ''' <summary>
    ''' Follows the same path as getDoubleNumeric, but a rejected value gives Nothing instead of NaN
    ''' unless pNotNumericAsZero asks for 0.
    ''' </summary>
    Public Shared Function getNullableDoubleNumeric(ByVal pValue As Object,
                                                    Optional ByVal pNotNumericAsZero As Boolean = False) As Double?
        '无法转化为Double的情况
        If Not isNumeric(pValue) Then
            If pNotNumericAsZero Then
                Return 0.00
            Else
                Return Nothing
            End If
        End If
        '转化为Double    
        Try
            Return Convert.ToDouble(pValue)
        Catch lEx As Exception
            If pNotNumericAsZero Then
                Return 0.00
            Else
                Return Nothing
            End If
        End Try
    End Function

    Public Shared Function getDecimalNumeric(ByVal pValue As Object,
                                             Optional ByVal pNotNumericAsZero As Boolean = False) As SuccessFailResult(Of Decimal)
        '无法转化为Decimal的情况
        If Not isNumeric(pValue) Then
            If pNotNumericAsZero Then
                Return SuccessFailResult(Of Decimal).createSuccessResult(0D)
            Else
                ' The message names the offending value through ObjectHelper.toStr, so Nothing
                ' shows as Null.
                Return SuccessFailResult(Of Decimal).createFailResult(ObjectHelper.toStr(pValue) & "无法转化为Decimal")
            End If
        End If
        '转化为Decimal
        Try
            ' A value can pass isNumeric and still fail here: 1E30 exceeds Decimal's range, so
            ' Convert.ToDecimal throws and the catch below decides the result.
            Return SuccessFailResult(Of Decimal).createSuccessResult(Convert.ToDecimal(pValue))
        Catch lEx As Exception
            If pNotNumericAsZero Then
                Return SuccessFailResult(Of Decimal).createSuccessResult(0.0D)
            Else
                Return SuccessFailResult(Of Decimal).createFailResult("转化为Decimal时异常:", lEx)
            End If
        End Try
    End Function

    Public Shared Function getIntNumeric(ByVal pValue As Object,
                                         Optional ByVal pNotNumericThrowException As Boolean = False) As Integer
        '无法转化为Integer的情况
        If Not isNumeric(pValue) Then
            If pNotNumericThrowException Then
                Throw New InvalidCastException("无法转化为Integer")
            Else
                Return 0
            End If
        End If
        '转化为Integer
        Try
            ' Strings go through Double first because Convert.ToInt32 rejects text such as "3.7".
            ' Convert.ToInt32 then rounds half to even, so "2.5" gives 2 and "3.5" gives 4. Values
            ' outside the Integer range throw into the catch.
            Return Convert.ToInt32(If(TypeOf pValue Is String, CObj(Convert.ToDouble(pValue)), pValue))
        Catch lEx As Exception
            If pNotNumericThrowException Then
                Throw lEx
            Else
                ' Nothing converts to 0 for an Integer return, which matches the non-numeric
                ' branch.
                Return Nothing
            End If
        End Try
    End Function

    ''' <summary>
    '''  判断数值是否在指定范围内
    ''' </summary>
    Public Shared Function isRationalNumeric(ByVal pValue As Object) As Boolean
        ' The default bounds are the Short range, -32768 to 32767.
        Return isRationalNumeric(pValue, -32768, 32767)
    End Function
    Public Shared Function isRationalNumeric(ByVal pValue As Object, ByVal pMin As Double, ByVal pMax As Double) As Boolean
        '无法转化为Double的情况
        If Not isNumeric(pValue) Then
            Return False
        End If
        '转化为Double
        Dim lValue = Convert.ToDouble(pValue)
        ' Both bounds are inclusive: with the defaults, 32767 passes and 32768 fails.
        If lValue < pMin Then
            Return False
        ElseIf lValue > pMax Then
            Return False
        End If

        Return True
    End Function
End Class
