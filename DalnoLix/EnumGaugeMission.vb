Option Explicit On
Public Enum EnumGaugeMission
    nothingMission = 0

    measureProgress = 1
    ''' <summary>
    ''' 自动化泵体开始测量界面
    ''' </summary>
    ''' <remarks></remarks>
    waterMeasureBegin = 2
    ''' <summary>
    ''' 自动化泵体水测量完结
    ''' </summary>
    ''' <remarks></remarks>
    waterMeasureEnd = 3

    ''' <summary>
    ''' 开始log错误代码
    ''' </summary>
    ''' <remarks></remarks>
    getErrorCodeBegin = 4
    ''' <summary>
    ''' log错误代码结束
    ''' </summary>
    ''' <remarks></remarks>
    getErrorCodeEnd = 5

    ''' <summary>
    ''' 自动化泵体密度测量开始
    ''' </summary>
    ''' <remarks></remarks>
    densityMeasureBegin = 6
    ''' <summary>
    ''' 自动化泵体密度测量结束
    ''' </summary>
    ''' <remarks></remarks>
    densityMeasureEnd = 7

    ''' <summary>
    ''' 自动化泵体测温开始
    ''' </summary>
    ''' <remarks></remarks>
    temMeasureBegin = 8
    ''' <summary>
    ''' 自动化泵体测温结束
    ''' </summary>
    ''' <remarks></remarks>
    temMeasureEnd = 9

    ''' <summary>
    ''' 自动化泵体均一化测温开始
    ''' </summary>
    ''' <remarks></remarks>
    avgTemMeasureBegin = 10
    ''' <summary>
    ''' 自动化泵体均一化测温结束
    ''' </summary>
    ''' <remarks></remarks>
    avgTemMeasureEnd = 11

    ''' <summary>
    ''' 手动命令测量开始
    ''' </summary>
    ''' <remarks></remarks>
    manualCommandMeasureBegin = 12

    ''' <summary>
    ''' 手动命令测量结束
    ''' </summary>
    ''' <remarks></remarks>
    manualCommandMeasureEnd = 13

    ''' <summary>
    ''' 自动化泵体测压开始
    ''' </summary>
    ''' <remarks></remarks>
    pressMeasureBegin = 14
    ''' <summary>
    ''' 自动化泵体测压结束
    ''' </summary>
    ''' <remarks></remarks>
    pressMeasureEnd = 15

    ''' <summary>
    ''' 测量中断
    ''' </summary>
    ''' <remarks></remarks>
    measureHalt = 16

    ''' <summary>
    ''' 自动化泵体ltd清零开始
    ''' </summary>

    ''' <remarks></remarks>
    ltdTopScanBegin = 17

    ''' <summary>
    ''' 自动化泵体ltd清零结束
    ''' </summary>

    ''' <remarks></remarks>
    ltdTopScanEnd = 18

    ''' <summary>
    ''' 自动化泵体ltd测量顶部和底部截面数据，集合测量数据开始
    ''' </summary>

    ''' <remarks></remarks>
    ltdProfileMeasureBegin = 19

    ''' <summary>
    ''' 自动化泵体ltd测量顶部和底部截面数据，集合测量数据完成
    ''' </summary>

    ''' <remarks></remarks>
    ltdProfileMeasureEnd = 20

    ''' <summary>
    ''' 读取自动化泵体Ltd文件开始
    ''' </summary>

    ''' <remarks></remarks>
    ltdProfileLoadBegin = 21

    ''' <summary>
    ''' 读取自动化泵体ltd文件完结
    ''' </summary>

    ''' <remarks></remarks>
    ltdProfileLoadEnd = 22
End Enum
