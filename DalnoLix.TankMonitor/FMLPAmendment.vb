' Declares a DotNetBar Office-style form: designer controls for a density-comparison grid, a
' circular progress item, a minimum-level filter and option checkboxes. It also holds the form's
' working state, which includes a time range, history records, wait handles with matching busy
' flags, progress counters and two option flags. The constructor builds the controls, and Dispose
' releases them.
Option Strict Off
Imports DevComponents.DotNetBar
Imports System.Threading
Imports System.ComponentModel
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.ShareModuleV201.Constants
Imports DevComponents.Instrumentation
Imports DalnoLix.Entity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FMLPAmendment
    Inherits DevComponents.DotNetBar.Office2007Form
    Implements DalnoLix.Entity.IFormRun, ITankContainer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FP1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fP7 As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents FHIMSDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRefDensityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnStdHimsDensityError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnRelativeError As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUD1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUD3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xProgress As DevComponents.DotNetBar.CircularProgressItem
    Friend WithEvents xItemContainerLevel As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xLevelMinValue As DevComponents.DotNetBar.TextBoxItem
    Friend WithEvents xLevelMinLimit As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xP3 As UCTextBox
    Friend WithEvents xP1 As UCTextBox
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xSuperStaticData As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xIncludeDynamic As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xLPAnalyzerConfig As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xEnableAutoAnalyzer As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents xEnableAutoUpdateLP As DevComponents.DotNetBar.CheckBoxItem

    ''' <summary>
    ''' Both bounds are nullable, so either end of the range can be left unset.
    ''' </summary>
    Private _beginTime As DateTime?
    Private _endTime As DateTime?
    Private _runInBack As Boolean
    '判断数据个数有几个有效的数据需要拆分成几组，一组有几个
    Private _historyList As List(Of TankHistoryData)
    ''' <summary>
    ''' An AutoResetEvent starts unsignaled and releases one waiting thread per Set, then resets
    ''' itself.
    ''' </summary>
    Private _showChartWait As New AutoResetEvent(False)

    ''' <summary>
    ''' Unlike the auto-reset handles, a ManualResetEvent stays signaled after Set and releases
    ''' every waiter until Reset is called.
    ''' </summary>
    Private _readParameterWait As New ManualResetEvent(False)
    Private _readParameterBusy As Boolean

    Private mCalcCompleteWait As New AutoResetEvent(False)
    Private mCalcCompleteBusy As Boolean


    'new add
    Private _updateLPWait As New AutoResetEvent(False)
    Private _updateLPBusy As Boolean

    ''' <summary>
    ''' 记录是否正常执行完毕
    ''' </summary>
    ''' <remarks>true = 正常执行， false - 停止显示，可能是因为时间范围问题，也可能是用被终止停止的执行的</remarks>
    Private showChartAndValueResult As SuccessFailResult

    ''' <summary>
    ''' The Decimal type keeps this value exact in base ten, while the Double below accepts binary
    ''' rounding.
    ''' </summary>
    Private _LPNew As Decimal
    Private _ObsDiff As Double


    '记录有效数据个数，第一个有效按照1开始，有效
    Private _validDataCounter As Integer

    '此记录主要包含设置密度回归平均值的计算结果
    Private _HimsAnalyzeRecord As ETHimsAnalyze
    Private _CurrentParameterGaugeGID As Guid


    Private _Tank As TankBase
    Private _Gauge As GaugeBase
    '记录当前读取过程进度，当数据设置到100时，或者读取一次P7完毕执行下一条命令，和显示数据。
    Private _readParameterProgress As Integer

    '添加圆形进度条，记录读取QQ速记录过程进度,
    Private _readQQComplete As Boolean
    Private _readP1Complete As Boolean
    Private _updateProgress As Integer

    Private _init As Boolean


    ''' <summary>
    ''' 最后一次操作消息
    ''' </summary>
    ''' <remarks></remarks>
    Private _LastMsgStatus As EMMessageStatus = EMMessageStatus.None
    Private _loadBusy As Boolean

    ''' <summary>
    ''' Both option flags start as False, so neither option is active until something sets it.
    ''' </summary>
    Private _superStaticData As Boolean = False
    Private _IncludeDynamic As Boolean = False

    ''' <summary>
    ''' VB runs field initializers such as the wait handles before this body, so they already exist
    ''' when InitializeComponent creates and wires the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call, not from a finalizer. The
            ' check also covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
