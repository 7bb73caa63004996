' Declares the designer-managed part of a DotNetBar Office 2007 styled form: its labels, buttons,
' date pickers, panels and input fields, plus four public add-in view fields. Every control is a
' WithEvents field, so handlers in other parts of this partial class can bind to it with Handles
' clauses. The controls come in pairs ending in 1 and 2 for record, real-value, last-record and
' save-time inputs. Nothing in this part assigns the add-in view fields, so they stay Nothing
' until other code sets them.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Lorvinix.ShareModule
Imports DalnoLix.AddView
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Microsoft.Reporting.WinForms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FMCalc
    Inherits DevComponents.DotNetBar.Office2007Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These label fields are numbered out of order. Their order here does not decide their layout
    ''' or tab order.
    ''' </summary>
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX33 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX34 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX35 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX36 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX37 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX38 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX29 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xRecord2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xRecord1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX59 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xUserName As DevComponents.DotNetBar.LabelX
    Friend WithEvents xGetReal2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xGetReal1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xInputLastRecord1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xInputReal1 As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' Each save-time picker pairs with the buttons of the same suffix, 1 or 2.
    ''' </summary>
    Friend WithEvents xSaveTime1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX40 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX41 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xInputLastRecord2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents xInputReal2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX39 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xSaveTime2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents xHelp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xProductName As DevComponents.DotNetBar.LabelX
    Friend WithEvents xPanelAfter As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xPanelBefore As DevComponents.DotNetBar.PanelEx
    Friend WithEvents xCancellation As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' DoubleInput holds a Double, so any code reading the book amount gets a floating-point value,
    ''' not text.
    ''' </summary>
    Friend WithEvents xBookAmount As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX42 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xBookCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX45 As DevComponents.DotNetBar.LabelX
    Friend WithEvents xWaste As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX44 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' These are public, so callers outside the form can set or swap the tank views at any time.
    ''' </summary>
    Public mTank1 As ITankInfoAddInView
    Public mTank2 As ITankInfoAddInView
    Public mTaskManager As ITankTaskManagerAddInView
    ''' <summary>
    ''' ITankTaskDataAddInView类型
    ''' </summary>
    ''' <remarks></remarks>
    Public mTask As ITankTaskDataAddInView

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents control field is Nothing. Any setup that
    ''' touches a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            ' The container may be Nothing when no component needed one. When disposing is False
            ' the call comes from finalization, and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
