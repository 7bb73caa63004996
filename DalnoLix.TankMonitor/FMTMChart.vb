' Designer-side part of a DotNetBar Office-style form that declares its chart, panel, label and
' binding-source fields, builds the form through the base constructor and then
' InitializeComponent, and releases the components container on disposal.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Charts
Imports Lorvinix.DBProxyV402
Imports Lorvinix.DBProxyV402.OleDb
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201.UsersUtils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FMTMChart
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelItem11 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemPanel5 As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents PanelEx8 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xChartAlert As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataAlarmBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LabelItem10 As DevComponents.DotNetBar.LabelItem

    ''' <summary>
    ''' Starts False for each new instance of the form.
    ''' </summary>
    Dim _Loaded As Boolean = False

#Region " Windows Form 设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows Form 设计器所必需的。
        InitializeComponent()
    End Sub

    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, when disposing is True; the
        ' Nothing check skips forms whose container was never created.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs in every case, after the components container.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
