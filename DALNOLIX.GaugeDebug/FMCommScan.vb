''' <summary>
''' Fills one checkbox panel with baud rates and another with active COM ports from EnumProvider
''' lists when the form loads, then sets mLoad. A master checkbox copies its checked state onto
''' every baud-rate checkbox.
''' </summary>
Public Class FMCommScan
    Private Sub loadSelect()
        Dim list As List(Of ValueObject)
        Dim obj As ValueObject
        Dim e As EnumProvider = New EnumProvider()
        list = e.getBaudRateList()
        xItemPanelBaudRate.Items.Clear()
        For Each obj In list
            ' The CheckBoxItem(name, text) constructor takes obj.text as the item name and
            ' theValue's string as its shown text.
            xItemPanelBaudRate.Items.Add(New DevComponents.DotNetBar.CheckBoxItem(obj.text, obj.theValue.ToString))

        Next

        e.clear()
        list = e.getActiveComList
        xItemPanelCOM.Items.Clear()
        For Each obj In list
            xItemPanelCOM.Items.Add(New DevComponents.DotNetBar.CheckBoxItem(obj.text, obj.theValue.ToString))
        Next
    End Sub

    ''' <summary>
    ''' False until the Load handler has filled both panels.
    ''' </summary>
    Private mLoad As Boolean = False
    Private Sub FMCommScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadSelect()
        mLoad = True
    End Sub


    Private Sub xSearchAllBaudrate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xSearchAllBaudrate.CheckedChanged
        Dim item As DevComponents.DotNetBar.BaseItem
        For Each item In xItemPanelBaudRate.Items
            ' The type check skips any panel items that are not checkboxes, so the cast cannot
            ' fail.
            If TypeOf item Is DevComponents.DotNetBar.CheckBoxItem Then
                CType(item, DevComponents.DotNetBar.CheckBoxItem).Checked = xSearchAllBaudrate.Checked
            End If
        Next
    End Sub


End Class
