' Builds the table-view form and tears it down, dropping the _GlobalEvent reference before
' releasing designer components and the base form.
Imports DevComponents.DotNetBar.SuperGrid

Partial Public Class FrmTableView
    Inherits DalnoLix.MaxFormBase

#Region "Fields"
    Private _myGID As New Guid("{4B2590CF-3A04-4455-A762-B488679EE3D1}")
    Private _temp As Integer = 0

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            _GlobalEvent = Nothing
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup still happens if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

End Class
