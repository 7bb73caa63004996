Imports System.Runtime.CompilerServices
Imports Lorvinix.ShareModule
Imports Lorvinix.Contracts.Share

''' <summary>
''' Result members the output module calls that the share module's results (Lorvinix.ShareModule) lack.
''' </summary>
Public Module ResultExtensions

    ''' <summary>
    ''' Marks the result as one after which the caller stops (isEndNext): the request handler's
    ''' answer while the export is paused or halted, which the protocols leave unanswered.
    ''' </summary>
    <Extension>
    Public Function setNextEnd(pResult As SuccessFailResult) As SuccessFailResult
        pResult.mNext = EMNextStep.nextEnd
        Return pResult
    End Function
End Module
