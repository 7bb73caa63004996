' Writes Nothing and then a Double through writePropertyValue and checks the stored values:
' Nothing clears a nullable Decimal? to Nothing, but a plain Integer gets its default 0.
Imports Lorvinix.ShareModule
Imports Xunit

' Writing a value to a property through PropertyInfoHelper, as the gauges store what they read.
Public Class PropertyInfoHelperTests

    Public Class Reading
        Public Property mLevel As Decimal?
        Public Property mCount As Integer
    End Class

    <Fact>
    Public Sub NothingStaysNothingOnANullablePropertyOnly()
        Dim lReading As New Reading With {.mLevel = 5D, .mCount = 3}
        PropertyInfoHelper.writePropertyValue(GetType(Reading).GetProperty("mLevel"), lReading, Nothing, Nothing)
        PropertyInfoHelper.writePropertyValue(GetType(Reading).GetProperty("mCount"), lReading, Nothing, Nothing)
        Assert.Null(lReading.mLevel)
        Assert.Equal(0, lReading.mCount)
        ' The Double 12.5 has to be stored into the Decimal? property, and the assert expects
        ' exactly 12.5D.
        PropertyInfoHelper.writePropertyValue(GetType(Reading).GetProperty("mLevel"), lReading, 12.5, Nothing)
        Assert.Equal(12.5D, lReading.mLevel)
    End Sub
End Class
