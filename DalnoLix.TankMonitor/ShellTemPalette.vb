' Stores named shell-temperature palettes and maps a temperature to a colour by interpolating
' between the thresholds of the selected palette. Each palette is a two-row array: row 0 holds
' ARGB colours and row 1 the matching temperatures, which getColorByTem expects in ascending
' order. getOneOrNew loads the saved instance or builds one holding only the default palette. Both
' lookups return a failed result with a message when mCurrentPalette names no stored palette.
Imports System.Drawing
Imports Lorvinix
Imports Newtonsoft.Json
Imports DalnoLix.ShareModuleV201
''' <summary>
''' 表皮温度调色板
''' </summary>
Public Class ShellTemPalette
    Inherits AppDataStorageClassBase

    ''' <summary>
    ''' 调色板列表，格式为包含D个元素的二维整数型数组，每个元素的格式为|AARRGGBB|,分别代表A透明度、R红色、G绿色、B蓝色
    ''' </summary>
    <JsonProperty>
    Public Property mPaletteList As Dictionary(Of String, Integer(,))
    ''' <summary>
    ''' Key into mPaletteList used by both lookups.
    ''' </summary>
    <JsonProperty>
    Public Property mCurrentPalette As String = "default"

    ''' <summary>
    ''' 获取当前调色板，当不存在时，返回错误信息
    ''' </summary>
    Public Function getCurrentPalette() As Lorvinix.ShareModule.HandleInfoResult(Of Integer(,))
        If mPaletteList.ContainsKey(mCurrentPalette) = False Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Integer(,)).createNotOKResult(Lorvinix.ShareModule.EMHandleResult.handleFail, "指定的调色板" & mCurrentPalette & "不存在")
        End If
        Return Lorvinix.ShareModule.HandleInfoResult(Of Integer(,)).createOKResult(mPaletteList.Item(mCurrentPalette))
    End Function
    ''' <summary>
    ''' 获取某温度的对应颜色
    ''' </summary>
    Public Function getColorByTem(ByVal pTem As Double) As Lorvinix.ShareModule.HandleInfoResult(Of Color)
        If mPaletteList.ContainsKey(mCurrentPalette) = False Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createNotOKResult(Lorvinix.ShareModule.EMHandleResult.handleFail,
                                                                            "指定的调色板" & mCurrentPalette & "不存在")
        End If
        Dim tPalette(,) = mPaletteList.Item(mCurrentPalette)
        Dim tBetweenIndex As Integer = -1

        Dim tResultColor As Integer
        Dim tUBound = UBound(tPalette, 2) ''　索引的终值
        ' Finds the first column whose temperature exceeds pTem; an exact match returns that
        ' column's colour at once.
        For i As Integer = 0 To tUBound
            If pTem < tPalette(1, i) Then
                tBetweenIndex = i
                Exit For
            ElseIf pTem = tPalette(1, i) Then
                Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tPalette(0, i)))
            End If
        Next
        ' Above the last threshold the last colour is used, and below the first threshold the
        ' first colour.
        If tBetweenIndex = -1 Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tPalette(0, tUBound)))
        ElseIf tBetweenIndex = 0 Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tPalette(0, 0)))
        End If
        Dim tLeftTem As Integer = tPalette(1, tBetweenIndex - 1)
        Dim tRightTem As Integer = tPalette(1, tBetweenIndex)
        If pTem = tLeftTem Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tPalette(0, tBetweenIndex - 1)))
        End If
        If pTem = tRightTem Then
            Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tPalette(0, tBetweenIndex)))
        End If
        ' Ratio of the distances to the two thresholds; getEvaluateColor's weighted average with
        ' it equals linear interpolation. Example: thresholds -100 and -50 with pTem -75 give 25 /
        ' 25 = 1, so each channel is the mean of the two colours; pTem -90 gives 10 / 40 = 0.25,
        ' four parts start colour to one part end colour.
        Dim tFraction = (pTem - tLeftTem) / (tRightTem - pTem)
        tResultColor = getEvaluateColor(tFraction, tPalette(0, tBetweenIndex - 1), tPalette(0, tBetweenIndex))
        Return Lorvinix.ShareModule.HandleInfoResult(Of Color).createOKResult(Drawing.Color.FromArgb(tResultColor))
    End Function

    ''' <summary>
    ''' Splits both colours into A, R, G and B bytes by shifting and masking, averages each channel
    ''' weighted 1 to pFraction, and packs the bytes back; the Double results are rounded when
    ''' converted to Integer.
    ''' </summary>
    Private Function getEvaluateColor(ByVal pFraction As Double, ByVal pStartColor As Integer, ByVal pEndColor As Integer) As Integer
        Dim tStartA As Integer = (pStartColor >> 24) And 255
        Dim tStartR As Integer = (pStartColor >> 16) And 255
        Dim tStartG As Integer = (pStartColor >> 8) And 255
        Dim tStartB As Integer = pStartColor And 255

        Dim tEndA As Integer = (pEndColor >> 24) And 255
        Dim tEndR As Integer = (pEndColor >> 16) And 255
        Dim tEndG As Integer = (pEndColor >> 8) And 255
        Dim tEndB As Integer = pEndColor And 255

        Dim tA As Integer = (tStartA + tEndA * pFraction) / (1 + pFraction)
        Dim tR As Integer = (tStartR + tEndR * pFraction) / (1 + pFraction)
        Dim tG As Integer = (tStartG + tEndG * pFraction) / (1 + pFraction)
        Dim tB As Integer = (tStartB + tEndB * pFraction) / (1 + pFraction)
        Return tA << 24 Or tR << 16 Or tG << 8 Or tB
    End Function

    ''' <summary>
    ''' 获取已保存的调色板，如果没有保存过，则返回一个初始化后的色盘对象，但是色盘对象不会自动保存到本地
    ''' </summary>
    Public Shared Function getOneOrNew() As ShellTemPalette
        ' The palette is looked up under a fixed ID and account name in the database behind the
        ' main connection string; a newly built palette is returned without being saved.
        Const cAccount_Palette As String = "ShellTemPalette"
        Dim tID As New Guid("{96F22B32-C85B-4D25-B3B4-695CF3F0E370}")
        Dim tPalette = DalnoLix.ShareModule.AppDataProxy.getOneOrNothing(Of ShellTemPalette)(tID, cAccount_Palette,
                                                                                        MyHub.mBase.connectionString)
        If tPalette Is Nothing Then
            tPalette = New ShellTemPalette
            tPalette.createDefaultPalette()
        End If
        Return tPalette
    End Function

    ''' <summary>
    ''' 重置并覆盖上一个调色板信息，创建新的默认调色板
    ''' </summary>
    Public Sub createDefaultPalette()
        ' An existing default entry is kept unchanged, and other palettes are never touched.
        If mPaletteList Is Nothing Then
            mPaletteList = New Dictionary(Of String, Integer(,))
        ElseIf mPaletteList.ContainsKey("default") Then
            Exit Sub
        End If
        ' Eight columns with ascending thresholds from -210 to 50, the layout that showPalette and
        ' getColorByTem read.
        Dim mPalette(,) = {{-16760704, -16711681, -16711872, -8323328, -128, -32640, -65536, -1},
                           {-210, -190, -170, -140, -100, -50, 0, 50}}
        mPaletteList.Add("default", mPalette)

    End Sub

End Class
