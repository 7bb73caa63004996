' Setting mTank moves the eReceiveData subscription from the old tank to the new one and redraws
' at once; each later receive posts showData to the UI thread. showData rebuilds the grid from
' scratch by reflection over TankData, so new properties with a DisplayName appear without changes
' here. Dispose drops the subscription, so a disposed view no longer receives tank events.
Imports System.ComponentModel

''' <summary>
''' The data page of the single-tank view (FMSingleTankView): every value of the tank's live data
''' (TankData) that carries a display name, with its value, shown again whenever the tank receives
''' data (TankBase.eReceiveData).
''' </summary>
Public Class UCTankDataView
    Inherits UserControl

    Private ReadOnly _Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                     .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
                                                     .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private _Tank As TankBase

    Public Sub New()
        _Grid.Columns.Add("xName", "名称")
        _Grid.Columns.Add("xValue", "值")
        Me.Controls.Add(_Grid)
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property mTank As TankBase
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            If _Tank IsNot Nothing Then RemoveHandler _Tank.eReceiveData, AddressOf tankReceiveData
            _Tank = value
            If _Tank IsNot Nothing Then AddHandler _Tank.eReceiveData, AddressOf tankReceiveData
            showData()
        End Set
    End Property

    Private Sub tankReceiveData(sender As Object, e As TankChangedEventArgs)
        ' BeginInvoke marshals the redraw to the UI thread and needs a created handle, so data
        ' arriving before the view is shown or after it is disposed is dropped.
        If Me.IsDisposed OrElse Not Me.IsHandleCreated Then Return
        Me.BeginInvoke(New MethodInvoker(AddressOf showData))
    End Sub

    Private Sub showData()
        _Grid.Rows.Clear()
        If _Tank Is Nothing OrElse _Tank.mData Is Nothing Then Return
        For Each lProperty In GetType(TankData).GetProperties
            ' Indexed properties cannot be read without arguments, so they are skipped along with
            ' write-only ones.
            If Not lProperty.CanRead OrElse lProperty.GetIndexParameters.Length > 0 Then Continue For
            Dim lName = CType(Attribute.GetCustomAttribute(lProperty, GetType(DisplayNameAttribute)), DisplayNameAttribute)
            If lName Is Nothing OrElse String.IsNullOrEmpty(lName.DisplayName) Then Continue For
            ' Convert.ToString turns a Nothing value into an empty cell.
            _Grid.Rows.Add(lName.DisplayName, Convert.ToString(lProperty.GetValue(_Tank.mData, Nothing)))
        Next
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _Tank IsNot Nothing Then RemoveHandler _Tank.eReceiveData, AddressOf tankReceiveData
        _Tank = Nothing
        MyBase.Dispose(disposing)
    End Sub
End Class
