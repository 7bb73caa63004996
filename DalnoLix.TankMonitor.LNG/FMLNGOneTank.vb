''' <summary>
''' Single-tank view of the LNG module (LNGTankViewManager.showSingleView): one UCLNGTank filling
''' the window, for the tank that setObject names. A later setObject moves the view to that tank.
''' </summary>
Public Class FMLNGOneTank
    Inherits DalnoLix.MaxFormBase
    Implements DalnoLix.Entity.IMDIChildForm

    Protected WithEvents xTankView As UCLNGTank

    Public Sub New()
        xTankView = New UCLNGTank
        xTankView.Dock = DockStyle.Fill
        Controls.Add(xTankView)
        Text = My.Resources.ProjectName
    End Sub

    Public Function setObject(pObjectGID As Guid, pUserState As Object) As SuccessFailResult Implements DalnoLix.Entity.IMDIChildForm.setObject
        Dim lTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(pObjectGID)
        If lTank Is Nothing Then Return SuccessFailResult.mDoNothingResult
        xTankView.mTank = lTank
        xTankView.ContextMenuStrip = MyHub.mModuleMainForm.xMenuStripTank
        Text = lTank.mTankName
        Return SuccessFailResult.mSuccessResult
    End Function

End Class

''' <summary>
''' The single-tank view where the site has no LTD gauge: the tank panel shows the third gauge in
''' the LTD gauge's place (UCLNGTank reads mHaveLTD).
''' </summary>
Public Class FMLNGOneTankNoLTD
    Inherits FMLNGOneTank
End Class
