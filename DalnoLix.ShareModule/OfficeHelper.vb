' Wraps Excel access: exporting a DataTable through the shared Excel module, and checking whether
' Excel can be started through COM, either directly or on a thread-pool task.
Imports System.Threading.Tasks
Imports Lorvinix.ShareModule

Public Class OfficeHelper

    Public Shared Function toExcel(ByVal pTable As System.Data.DataTable, ByVal pPath As String) As SuccessFailResult
        Return Lorvinix.ExcelModule.MyExcel.toExcel2(pTable, pPath).toSuccessFailResult()
    End Function

    Public Shared Function checkExcelInstall() As YesNoResult
        Try
            Dim oType As Type
            ' CreateObject starts Excel by its ProgID; when it is not registered an exception is
            ' thrown and caught below, and the No result carries that exception.
            oType = CreateObject("Excel.Application").GetType
            If oType Is Nothing Then
                Return YesNoResult.mNoResult
            End If
            Dim oExcelAppClass As New Microsoft.Office.Interop.Excel.ApplicationClass()
            Return YesNoResult.mYesResult
        Catch ex As Exception
            Return YesNoResult.createNo(ex)
        End Try
    End Function

    Public Shared Async Function checkExcelInstallAsync() As Task(Of YesNoResult)
        Return Await Task.Run(Function() OfficeHelper.checkExcelInstall())
    End Function

End Class
