Imports DevComponents.DotNetBar

''' <summary>
''' The main window's ribbon: each tab, its own and the merged ones of the modules and add-ins,
''' shows the buttons of its ribbon bars when its tab is clicked.
''' </summary>
<Collection("Main")>
Public Class RibbonViewTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    <Fact>
    Public Sub EachTabShowsTheButtonsOfItsRibbonBars()
        Dim lMain = _Main.mMainForm
        lMain.Show()
        Application.DoEvents()
        Dim lRibbon As RibbonControl = lMain.xRibbonControl
        Dim lTabStrip = lRibbon.Controls.OfType(Of ToolStrip).Single
        Dim lTabs = lRibbon.Items.OfType(Of RibbonTabItem).Where(Function(t) t.Visible AndAlso t.Panel IsNot Nothing).ToList
        ' The system tab, the reports tab, the tank monitor's configuration tab and the add-in's tab.
        Assert.True(lTabs.Count >= 4)
        Dim lSelected = lRibbon.SelectedRibbonTabItem
        For Each lTab In lTabs
            ' A click on the tab as the ribbon shows it selects the tab and shows its panel.
            lTabStrip.Items.Cast(Of ToolStripItem).Single(Function(v) v.Tag Is lTab).PerformClick()
            Application.DoEvents()
            Assert.Same(lTab, lRibbon.SelectedRibbonTabItem)
            Assert.True(lTab.Panel.Visible, lTab.Name)
            ' Each visible item of the panel's visible bars stands inside the ribbon, not cut off or
            ' folded away; the tab shows at least one.
            Dim lShown As Integer = 0
            For Each lBar In lTab.Panel.Controls.OfType(Of RibbonBar).Where(Function(b) b.Visible)
                For Each lView In lBar.Controls.OfType(Of ToolStrip).Single.Items.Cast(Of ToolStripItem)
                    Dim lItem = TryCast(lView.Tag, BaseItem)
                    If lItem Is Nothing OrElse Not lItem.Visible Then Continue For
                    Dim lBounds = lRibbon.RectangleToClient(lView.Owner.RectangleToScreen(lView.Bounds))
                    Assert.True(lView.Visible AndAlso lView.Placement = ToolStripItemPlacement.Main AndAlso lBounds.Width > 0 AndAlso lBounds.Height > 0 AndAlso lRibbon.ClientRectangle.Contains(lBounds),
                                lTab.Name & ": " & lItem.Name & " " & lBounds.ToString)
                    lShown += 1
                Next
            Next
            Assert.True(lShown > 0, lTab.Name)
        Next
        lRibbon.SelectedRibbonTabItem = lSelected
    End Sub
End Class
