' Defines a Windows Forms user control for one tank that can act as a tank container and as a
' runnable control. It holds designer-created text boxes, a gauge grid with its columns, panels
' and an image list. It also holds the tank, several gauge references and a list of level-alert
' labels, and it declares events for single and double selection of the tank.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV1
Imports DevComponents.DotNetBar
Imports DevComponents.Instrumentation
Imports DalnoLix.TankMonitor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCLNGTank
    Inherits System.Windows.Forms.UserControl
    Implements ITankContainer
    Implements IUCRun

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Disposing is False on the finalizer path, so managed components are left alone
            ' there; components stays Nothing when the designer added no such components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events with Handles clauses, and the
    ''' binding moves with the field when it is reassigned.
    ''' </summary>
    Friend WithEvents xImageListFlow As System.Windows.Forms.ImageList
    Friend WithEvents xGaugeListView As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx3 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents FGaugeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGaugeStateTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xDeviationAlarm As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xProduct As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xTankName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents xLTDFloat As DalnoLix.UCTextBox
    Friend WithEvents xLTDState As DalnoLix.UCTextBox
    Friend WithEvents xLTDTemperatureOrSeroLevel As DalnoLix.UCTextBox
    Friend WithEvents xLTDCurrentDensity As DalnoLix.UCTextBox
    Friend WithEvents xColumnIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fGaugeStateText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnLevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnTem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xAlarmLevel As DalnoLix.UCTextBox
    Friend WithEvents xAlertState As DalnoLix.UCTextBox
    Friend WithEvents xSecondTem As DalnoLix.UCTextBox
    Friend WithEvents xSecondLevel As DalnoLix.UCTextBox
    Friend WithEvents xSecondState As DalnoLix.UCTextBox
    Friend WithEvents xSecondFloat As DalnoLix.UCTextBox
    Friend WithEvents xMainTem As DalnoLix.UCTextBox
    Friend WithEvents xMainLevel As DalnoLix.UCTextBox
    Friend WithEvents xMainState As DalnoLix.UCTextBox
    Friend WithEvents xMainFloat As DalnoLix.UCTextBox

    ''' <summary>
    ''' Starts False by the language default until code sets it.
    ''' </summary>
    Private _isSelected As Boolean

    Public Event eTankSelected As TankSelectedEventHandler
    Public Event eTankDoubleSelected As TankSelectedEventHandler

    Private _defaultBackColor As Color

    ''' <summary>
    ''' These tank and gauge references all start as Nothing, so any code that reads them before
    ''' assignment must check for Nothing.
    ''' </summary>
    Private _Tank As TankBase
    Private _MainGauge As GaugeBase
    Private _SecondGauge As GaugeBase
    Private _LTDGauge As GaugeBase
    Private _AlarmGauge As GaugeBase
    Private _ThirdGauge As GaugeBase
    Private _LevelAlertTemplate As GaugeCustomLabel
    ''' <summary>
    ''' The list starts as Nothing and must be created before items are added.
    ''' </summary>
    Private _LevelAlertList As List(Of GaugeCustomLabel)

    ''' <summary>
    ''' InitializeComponent must run first so that the WithEvents controls exist before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
