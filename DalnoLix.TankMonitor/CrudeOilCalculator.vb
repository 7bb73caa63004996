''' <summary>
''' Computes the volume correction factor (VCF) for crude oil from a reference density and an
''' observed temperature using an embedded 60A table, and converts that VCF into an observed
''' density. getVCFByRefDensity8ObsTem checks the inputs and fills mVCF60ASection through
''' loadVCF60ATable the first time it is needed. It then resolves the value with geVCFValueSecond,
''' which picks a temperature row, and geVCFValueThird, which interpolates across density. The
''' cached section is only a window around the tank's current temperature and reference density, so
''' a request outside it reloads the table. Temperatures below -20 and failed reloads are handed to
''' the base OilCalculator.
''' </summary>
Public Class CrudeOilCalculator : Inherits OilCalculator

#Region "  ----- ----- 属性 ----- -----  "

    ''' <summary>
    ''' VCF 60A
    ''' Map<视温, Map<标密, VCF>>
    ''' </summary>
    Protected mVCF60ASection As SortedList(Of Single, SortedList(Of Single, Decimal))
#End Region

    Public Sub New(ByVal pTank As TankBase, ByVal pProudctClass As DalnoLix.ShareModule.EnumProductClass, ByVal pCreateForCalculator As Boolean)
        MyBase.New(pTank, pProudctClass, pCreateForCalculator)
        ' The section starts empty, so the first VCF lookup sees a Count of zero and loads the
        ' table.
        mVCF60ASection = New SortedList(Of Single, SortedList(Of Single, Decimal))
    End Sub

    Public Overrides Function init() As Lorvinix.ShareModule.HandleResult
        Return MyBase.init()
    End Function

    ''' <summary>
    ''' The VCF is resolved first and only then converted, so any VCF failure message is passed back
    ''' unchanged through getSelf.
    ''' </summary>
    Public Overrides Function getObsDensity(ByVal pRefDensity As System.Nullable(Of Decimal), ByVal pObsTem As System.Nullable(Of Decimal)) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        Dim result2 As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)

        result2 = getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
        If result2.mResult = Lorvinix.Contracts.Share.EMSuccessFail.[Success] Then

            Dim lVCF As Decimal = result2.mValue
            Return getObsDensityByVCF(pRefDensity, lVCF).getSelf

        Else
            Return result2.getSelf
        End If


    End Function

    Public Overrides Function getVCFByRefDensity8ObsTem(ByVal pRefDensity As System.Nullable(Of Decimal), ByVal pObsTem As System.Nullable(Of Decimal)) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)

        If Not pObsTem.HasValue Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("产品温度无值，无法计算VCF")
        End If

        If Not pRefDensity.HasValue Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标密无值，无法计算VCF")
        End If

        Dim listSecond As SortedList(Of Single, Decimal)
        ' Temperatures below -20 go to the base calculator, while the other out-of-range inputs
        ' fail outright.
        If pObsTem < -20 Then
            Return MyBase.getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
        End If

        If pObsTem > 150 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("产品温度高于150度，无法计算VCF")
        End If
        If pRefDensity < 610 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标密低于610，无法计算VCF")
        End If
        If pRefDensity > 1090 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("标密高于1090，无法计算VCF")
        End If
        ' The table is read only when the cache is empty; a failed load leaves the field as it
        ' was.
        If mVCF60ASection Is Nothing OrElse mVCF60ASection.Count <= 0 Then
            Dim result3 = loadVCF60ATable(Me._tank.mData)
            If result3.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                mVCF60ASection = result3.mValue
            End If
            result3 = Nothing
        End If


        ' The cache holds only rows near the tank's temperature at load time. A request outside
        ' its key range reloads from the tank's current data and retries, and if that reload fails
        ' the base calculator answers.
        If pObsTem < mVCF60ASection.Min(Function(p) p.Key) OrElse pObsTem > mVCF60ASection.Max(Function(p) p.Key) Then

            Dim result3 = loadVCF60ATable(Me._tank.mData)
            If result3.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                mVCF60ASection = result3.mValue
                Return getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
            Else
                Return MyBase.getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
            End If

        Else
            ' The density range is checked against the first temperature row only, because every
            ' row is built from the same filtered density columns.
            listSecond = mVCF60ASection.Values(0)

            If pRefDensity < listSecond.Min(Function(p) p.Key) OrElse pRefDensity > listSecond.Max(Function(p) p.Key) Then
                Dim result3 = loadVCF60ATable(Me._tank.mData)

                If result3.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    mVCF60ASection = result3.mValue
                    Return getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
                Else
                    Return MyBase.getVCFByRefDensity8ObsTem(pRefDensity, pObsTem)
                End If
            Else
                ' Both keys lie inside the cached window here, so the table lookup proceeds.
                Return geVCFValueSecond(pRefDensity, pObsTem).getSelf
            End If

        End If

    End Function

    ''' <summary>
    ''' 获取视温区间的数值
    ''' </summary>
    Private Function geVCFValueSecond(ByVal pRefDensity As Decimal, ByVal pObsTem As Decimal) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        Dim vNowTem2, vNextTem2 As Decimal
        Dim vList2 As SortedList(Of Single, Decimal)
        Dim vList3 As SortedList(Of Single, Decimal)
        ' Walks adjacent pairs of temperature rows to find the pair that brackets pObsTem.
        For index = 0 To mVCF60ASection.Count - 1

            vNowTem2 = mVCF60ASection.Keys(index)
            vNextTem2 = mVCF60ASection.Keys(index + 1)
            vList2 = mVCF60ASection.Values(index)
            vList3 = mVCF60ASection.Values(index + 1)

            If pObsTem >= vNowTem2 AndAlso pObsTem <= vNextTem2 Then
                If vNowTem2 = pObsTem Then
                    Return geVCFValueThird(pRefDensity, vList2)
                ElseIf vNextTem2 = pObsTem Then
                    Return geVCFValueThird(pRefDensity, vList3)
                End If

                ' Temperature is not interpolated between rows: the nearer row is used and a tie
                ' goes to the lower one. For example, with rows 20 and 21, a temperature of 20.4
                ' gives differences 0.4 and 0.6 and picks row 20, and 20.5 also picks row 20.
                Dim difNow, difNext As Decimal
                difNow = Math.Abs(vNowTem2 - pObsTem)
                difNext = Math.Abs(vNextTem2 - pObsTem)
                If difNow <= difNext Then
                    Return geVCFValueThird(pRefDensity, vList2)
                ElseIf difNow > difNext Then
                    Return geVCFValueThird(pRefDensity, vList3)
                End If
            End If

        Next
        Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("当前温度值没有匹配的VCF值")
    End Function

    ''' <summary>
    ''' Looks up the VCF for pRefDensity within one temperature row. An exact column value is
    ''' returned directly; otherwise the result is linearly interpolated between the two bracketing
    ''' density columns.
    ''' </summary>
    Private Function geVCFValueThird(ByVal pRefDensity As Decimal, ByVal pOneTemList As SortedList(Of Single, Decimal)) As Lorvinix.ShareModule.SuccessFailResult(Of Decimal)
        Dim vNowTem, vNextTem, vNowVcf, vNextVcf As Decimal
        For index3 = 0 To pOneTemList.Count - 1

            vNowTem = pOneTemList.Keys(index3)
            vNextTem = pOneTemList.Keys(index3 + 1)
            vNowVcf = pOneTemList.Values(index3)
            vNextVcf = pOneTemList.Values(index3 + 1)

            If pRefDensity >= vNowTem AndAlso pRefDensity <= vNextTem Then
                If vNowTem = pRefDensity Then
                    Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(vNowVcf)
                ElseIf vNextTem = pRefDensity Then
                    Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(vNextVcf)
                End If
                ' Linear interpolation rounded to 4 places. For example, columns 850 → 1.0100 and
                ' 860 → 1.0090 with density 853 give 1.0100 + (−0.0010 / 10) × 3 = 1.0097.
                Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createSuccessResult(Math.Round(vNowVcf + ((vNextVcf - vNowVcf) / (vNextTem - vNowTem)) * (pRefDensity - vNowTem), 4))
            End If

        Next
        Return Lorvinix.ShareModule.SuccessFailResult(Of Decimal).createFailResult("当前密度值无法匹配到VCF值")
    End Function


    ''' <summary>
    ''' Builds a partial table from the embedded crude oil 60A CSV resource, centred on the tank's
    ''' stored temperature and reference density rather than on the values being looked up.
    ''' </summary>
    Private Function loadVCF60ATable(ByVal pTankData As TankData) As Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal)))

        If pTankData Is Nothing Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("罐数据为空,无法读取VCF表")
        End If

        If Not pTankData.fTemperature.HasValue Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("罐产品温度为空,无法读取VCF表")
        End If
        If Not pTankData.fRefDensity.HasValue Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("罐产品标密为空,无法读取VCF表")
        End If

        ' The same bounds used in the lookup are applied to the tank's own values, so an
        ' out-of-range tank reading produces no table.
        If pTankData.fTemperature < -20 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("视温低于-50度，无法读取VCF表")
        End If
        If pTankData.fTemperature > 150 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("产品温度高于150度，无法读取VCF表")
        End If
        If pTankData.fRefDensity < 610 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("标密低于610，无法读取VCF表")
        End If
        If pTankData.fRefDensity > 1090 Then
            Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createFailResult("标密高于1090，无法读取VCF表")
        End If


        Dim vTable As New SortedList(Of Single, SortedList(Of Single, Decimal))

        Dim listDensity As New List(Of Single)
        ' The CSV is read without a header row. The first record holds density column headings
        ' from column 1 onward, and each later record starts with a temperature in column 0.
        Using lCsv As New LumenWorks.Framework.IO.Csv.CsvReader(New IO.StringReader(My.Resources.rCrudeOil_60A), False)
            Dim fieldCount As Integer = lCsv.FieldCount

            lCsv.ReadNextRecord()
            For lIndex = 1 To fieldCount - 1
                listDensity.Add(lCsv.Item(lIndex))
            Next

            Dim nowTem, nowDensity As Single
            Dim nowVCF As Decimal

            Do While lCsv.ReadNextRecord()
                ' A blank temperature cell ends the table.
                If String.IsNullOrEmpty(lCsv.Item(0)) Then
                    Exit Do
                End If
                nowTem = lCsv.Item(0)
                ' Only rows within 5 degrees of the tank temperature are kept; for example, a tank
                ' at 30 keeps rows 25 to 35.
                If nowTem >= (pTankData.fTemperature - 5) AndAlso nowTem <= (pTankData.fTemperature + 5) Then

                Else
                    Continue Do
                End If

                Dim nextTemList As New SortedList(Of Single, Decimal)

                For lIndex = 1 To fieldCount - 1
                    nowDensity = listDensity(lIndex - 1)

                    ' Only density columns within 10 of the tank's reference density are kept; for
                    ' example, 855 keeps columns 845 to 865.
                    If nowDensity >= (pTankData.fRefDensity - 10) AndAlso nowDensity <= (pTankData.fRefDensity + 10) Then

                    Else
                        Continue For
                    End If

                    ' Reads the cell from the current record at this column and converts it to
                    ' Decimal.
                    nowVCF = lCsv(lCsv.CurrentRecordIndex, lIndex)
                    nextTemList.Add(nowDensity, nowVCF)

                Next

                ' Each kept temperature becomes a key, so a duplicate temperature in the CSV would
                ' make Add throw.
                vTable.Add(nowTem, nextTemList)
            Loop
        End Using


        ' The table is still returned as a success even if no row or column fell inside the
        ' windows.
        Return Lorvinix.ShareModule.SuccessFailResult(Of SortedList(Of Single, SortedList(Of Single, Decimal))).createSuccessResult(vTable)

    End Function

End Class
