''' <summary>
''' Holds the fixed GID of the timed energy export task, the same on every start.
''' </summary>
Module MyDefind

    '任务：定时输出实时能耗
    Public mRealReportExportTimerGID As New Guid("{A3FDE38E-F287-4b3b-ACF5-A4770898E3DC}")

End Module
