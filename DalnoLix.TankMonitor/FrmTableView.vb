' Declares the designer-generated side of a form built on DalnoLix.MaxFormBase: the data grid
' columns it exposes and the private working state the rest of the class shares. The column fields
' are Friend WithEvents, so event handlers elsewhere in the partial class can attach to them
' through Handles clauses. All of them are text columns except one check box column. The state
' fields hold a loaded flag, a storage configuration object, a list of integers, a Guid-keyed tank
' dictionary and a current grid row, each Nothing or False until other code assigns it.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports System.ComponentModel
Imports DalnoLix.Entity
Imports System.Drawing
Imports DalnoLix.Base
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Instrumentation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTableView
    Inherits DalnoLix.MaxFormBase

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column field is only a reference; it stays Nothing until initialization code creates
    ''' the column and adds it to a grid, so touching it earlier raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents MRunStateTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVapourTempDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVapourTempTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTambientDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTambientTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTrefShellDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTrefShellTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTrefDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVCFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVCFTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FDCFDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FDCFTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVolumeFlowDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FHYCorrectionVolDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FCTShDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTOVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGTOVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGOVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FGSVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FNSVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FVapourToLiquidVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTGSVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FWaterVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFloatTrayVolumeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAvaiableRoomDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FAvaiableProductDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FWeightFlowDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FWeightInAirDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FTotalWeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FFloatTrayWeightDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PredictTimeTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike its neighbours this column renders a check box, so its cells hold a check state
    ''' rather than text and must be read as such.
    ''' </summary>
    Friend WithEvents FDisconnectionDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FGaugeAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "参数"
#End Region

#Region "临时数据"
    ''' <summary>
    ''' Starts as False, the default for a Boolean field, and stays so until code elsewhere in the
    ''' class sets it.
    ''' </summary>
    Private mLoaded As Boolean
    Private _LocalVarSaveProxy As DalnoLix.ShareModule.AppDataStorageDictionaryConfig
    ''' <summary>
    ''' Nothing until assigned, so any code that reads it earlier must allow for a missing list.
    ''' </summary>
    Private _defaultVisibleColumn As List(Of Integer)
    ''' <summary>
    ''' Keyed by Guid, so each key maps to at most one TankBase; adding an existing key with Add
    ''' throws, while assigning through the indexer replaces the entry.
    ''' </summary>
    Private mTankList As Dictionary(Of Guid, TankBase)
    ''' <summary>
    ''' Dim at class level makes this field Private; it remembers one grid row and is Nothing until
    ''' a row is stored.
    ''' </summary>
    Dim _CurrentRow As DataGridViewRow
#End Region

End Class
