' Module-wide shared add-in objects and token, all reset together by disposeMe.
Imports TellaRen.DalnoLix

Public Module MyHub
    Public Property mMain() As AddInMain
    Public Property mConfig() As AddInConfig
    Public Property mToken() As String

    ''' <summary>
    ''' Only drops the references; never calls Dispose on the held objects.
    ''' </summary>
    Public Sub disposeMe()
        mMain = Nothing
        mConfig = Nothing
        mToken = Nothing
    End Sub
End Module
