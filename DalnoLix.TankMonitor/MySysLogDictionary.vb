Imports System.Runtime.CompilerServices

''' <summary>
''' The log dictionary of a new record for MySysLog.addUserLog: its settings given as name and value
''' pairs (no old value), built with the log's own addToDictionary.
''' </summary>
Public Module MySysLogDictionary
    <Extension>
    Public Function createIDictionary(pLog As MySysLog, ParamArray pNameValues() As Object) As SuccessFailResult(Of IDictionary)
        Dim lValues As IDictionary = Nothing
        For i As Integer = 0 To pNameValues.Length - 2 Step 2
            Dim lResult = pLog.addToDictionaryIfNullAutoBegin(lValues, Convert.ToString(pNameValues(i)), Nothing, pNameValues(i + 1))
            If lResult.isFalse Then Return SuccessFailResult(Of IDictionary).createFail(lResult.mInfo)
        Next
        Return SuccessFailResult(Of IDictionary).createSuccess(lValues)
    End Function
End Module
