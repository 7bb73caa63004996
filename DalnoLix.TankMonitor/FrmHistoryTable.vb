' Declares the controls and private state of a partial WinForms form derived from the DotNetBar
' OfficeForm. The controls are grid columns of standard text box, check box and DotNetBar label
' types, a DotNetBar bar holding button, label, check box, combo box and container items, and a
' DoubleInput editor. The private fields start unset, so they hold their default values until code
' assigns them.
Imports DalnoLix.Entity
Imports DevComponents.DotNetBar
Imports LumenWorks.Framework.IO.Csv
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmHistoryTable
    Inherits DevComponents.DotNetBar.OfficeForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents keeps any Handles clause attached when a new instance is
    ''' assigned to the field. Friend makes the control reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents FTotalWeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFloatTrayWeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MRunStateTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGaugeStatusMessageDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAlertStatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FDisconnectionDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These three columns use the DotNetBar label column type instead of the standard text box
    ''' column.
    ''' </summary>
    Friend WithEvents fCE As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents MY As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents fP7 As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents xColumnUD1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xColumnUD3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents xBarStatus As DevComponents.DotNetBar.Bar
    Friend WithEvents xFirst As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xPrev As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xNext As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents xLast As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xPageCount As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem8 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents xPageIndex As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer6 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer7 As DevComponents.DotNetBar.ItemContainer
    ''' <summary>
    ''' The check box and combo box items belong to the same DotNetBar item model as the button and
    ''' label items above.
    ''' </summary>
    Friend WithEvents xUserDefindCondition As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ItemContainer8 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents xTankDataField As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents xCompareType As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents xUserDefindValue As DevComponents.Editors.DoubleInput

    ''' <summary>
    ''' This field holds Guid.Empty until code assigns it.
    ''' </summary>
    Private mTankGID As Guid
    ''' <summary>
    ''' This field is Nothing until it is assigned, so code must assign it before reading it.
    ''' </summary>
    Private _defaultVisibleColumn As List(Of Integer)
    ''' <summary>
    ''' This field is also Nothing until it is assigned.
    ''' </summary>
    Private pLoad As TankHistoryDataDBAccess
End Class
