' Offers the enabled tanks that are not already in a caller-supplied list view, and returns the
' ones the user selects. On load it fills xTankList from the enabled tank configuration, and OK
' copies each selected item's name and GUID into mResultTankList. The caller must set xAddedTank
' before the form loads.
Imports Lorvinix.ShareModule
Imports DalnoLix.TankMonitor

Public Class DlgAddNewTank
    Public xAddedTank As DevComponents.DotNetBar.Controls.ListViewEx
    Public mResultTankList As List(Of ValueObject(Of System.Guid))
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A new list is built on each OK, so it holds only the final selection; Cancel leaves it
        ' unassigned.
        Me.mResultTankList = New List(Of ValueObject(Of Guid))
        Dim lNewItem As ValueObject(Of Guid)
        For Each i As ListViewItem In Me.xTankList.SelectedItems
            lNewItem = New ValueObject(Of Guid)
            lNewItem.mText = i.Name
            ' Tag holds the fGID that was stored at load.
            lNewItem.mValue = i.Tag
            Me.mResultTankList.Add(lNewItem)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgAddNewTank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lEnableTankList = DalnoLix.TankMonitor.TankFarmConfig.getEnableTankList
        Dim lNewtankitem As ListViewItem
        For Each d As Entity.Config_Tank In lEnableTankList
            ' ContainsKey checks item Names, so a tank is skipped when an item with the same tank
            ' name already exists in xAddedTank.
            If Not xAddedTank.Items.ContainsKey(d.fTankName) Then
                lNewtankitem = New ListViewItem(d.fTankName, 0)
                lNewtankitem.Name = d.fTankName
                lNewtankitem.Tag = d.fGID
                Me.xTankList.Items.Add(lNewtankitem)
            End If
        Next
    End Sub

End Class
