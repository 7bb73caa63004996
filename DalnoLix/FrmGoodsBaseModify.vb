' Edits one ProductEntity in a dialog, either a new one (row state Detached) or an existing one.
' On load the form fills the combo boxes and then either sets defaults or copies the entity's
' fields into the controls. For a new row it also proposes the next product index from the
' database maximum. Change handlers re-check the required fields to enable OK. OK writes the
' controls back into the entity and closes with DialogResult.OK, so any saving is left to the
' caller. rowData must be set, and setDefaultClass called, before the form loads.
Imports Lorvinix.ShareModel

Public Class FrmGoodsBaseModify
    Private m_rowData As ProductEntity

    Public Property rowData() As ProductEntity
        Get
            Return m_rowData
        End Get
        Set(ByVal Value As ProductEntity)
            m_rowData = Value
        End Set
    End Property

    ''' <summary>
    ''' Only takes effect for a new row, and only if called before Load runs LoadSelect.
    ''' </summary>
    Public Sub setDefaultClass(ByVal pDefaultClass As EnumProductClass)
        _DefaultClass = pDefaultClass
    End Sub

    Private _DefaultClass As EnumProductClass = EnumProductClass.oilCheng

    Private Function LoadSelect() As Boolean
        Dim mLoad As New ClsLoadSelect(Of ComboBox)
        Dim cacheAdapt As New ComboBoxAdapter(cmbType1)
        mLoad.LoadArcState(cmbState)
        DBLoadProxy.mOne.loadProductClass(cmbType1)
        ' Detached marks a new entity. Every other state is treated as an existing record whose
        ' name is locked.
        If rowData.mRowState = DataRowState.Detached Then
            txtName.Enabled = True
            cmbState.SelectedValue = StatusEnum.g_eNatural
            cmbType1.SelectedValue = _DefaultClass
            xColorShow.BackColor = xColorDialog1.Color
        Else
            ' The adapter is bound to cmbType1 here and replaced by one for cmbState below, so
            ' each lookup goes to its own combo.
            cacheAdapt.SearchByItemData3(rowData.GoodsType)
            lccSmallKind.Text = rowData.GoodsSmallKind
            lccStandard.Text = rowData.GoodsStandard
            txtDesc.Text = rowData.GoodsDescibe
            txtRemark.Text = rowData.Remark
            cacheAdapt = New ComboBoxAdapter(cmbState)
            cacheAdapt.SearchByItemData3(rowData.State)

            xLiquidInVapour.Value = rowData.fLiqVolRatio
            txtName.Enabled = False
            txtName.Text = rowData.GoodsID
            xCode.Value = rowData.fProductIndex
            xTR.Value = rowData.fTR
            ' fShowColor holds ARGB as hex, written by ToString("X") in btnOK_Click. For example,
            ' opaque red "FFFF0000" parses to -65536, which FromArgb turns back into the same
            ' color.
            xColorShow.BackColor = Color.FromArgb(Convert.ToInt32(rowData.fShowColor, 16))

            ' The two options are set as a pair so exactly one is checked.
            If (rowData.fCalcPressTOVByRefDensity) Then
                xCalcPressTOVByObsDensity.Checked = False
                xCalcPressTOVByRefDensity.Checked = True
            Else
                xCalcPressTOVByObsDensity.Checked = True
                xCalcPressTOVByRefDensity.Checked = False
            End If

            xUseMol.Checked = rowData.fUseMolCalcVapour
            xUseVapourRate.Checked = Not xUseMol.Checked
            xMolValue.Value = rowData.fMol

        End If

        Return True
    End Function

    Private Sub CarBaseDataModify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSelect()
        If (rowData.mRowState = DataRowState.Detached) Then
            Using computeAdapt As New DSArcGoodsInfosTableAdapters.ArcGoodsInfosTableAdapter
                computeAdapt.Connection = MyHub.mBase.connection
                ' When the table has no rows the result is Nothing, so the index becomes 0 + 1 =
                ' 1. If the maximum is 12, the new index is 13.
                Dim invcode As Integer? = computeAdapt.getMaxProductIndex
                xCode.Value = invcode.GetValueOrDefault(0) + 1
            End Using
        End If
        ' Passing Nothing as e makes me_valueChanged disable OK and return early, so OK stays off
        ' until the first real edit.
        Me.me_valueChanged(Me, Nothing)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        With Me.rowData
            ' The name and the current density and temperature are written only for new rows,
            ' because txtName is disabled for existing ones.
            If rowData.mRowState = DataRowState.Detached Then
                .GoodsID = txtName.Text
                .monCurrentDensity = 0
                .monCurrentTemperature = 0
            End If
            ' Decimal.ToInt32 truncates toward zero.
            .fProductIndex = Decimal.ToInt32(xCode.Value)
            .GoodsType = cmbType1.SelectedValue
            .GoodsSmallKind = lccSmallKind.Text
            .GoodsStandard = lccStandard.Text
            .GoodsDescibe = txtDesc.Text
            .State = cmbState.SelectedValue
            .Remark = txtRemark.Text
            .OperatorID = MyHub.mBase.user.code
            .OperateTime = DateTime.Now

            .fTR = xTR.Value
            .fLiqVolRatio = xLiquidInVapour.Value
            .fShowColor = xColorShow.BackColor.ToArgb.ToString("X")
            .fCalcPressTOVByRefDensity = xCalcPressTOVByRefDensity.Checked
            .fUseMolCalcVapour = xUseMol.Checked
            .fMol = xMolValue.Value
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub me_valueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType1.SelectedIndexChanged, cmbState.SelectedIndexChanged, cmbType1.SelectedValueChanged, txtRemark.TextChanged, txtDesc.TextChanged, xTR.ValueChanged, xCode.ValueChanged, xLiquidInVapour.ValueChanged, xUseVapourRate.CheckedChanged, xMolValue.ValueChanged, xCalcPressTOVByObsDensity.CheckedChanged
        ' OK is disabled first and turned back on only when name, type and state are all filled.
        btnOK.Enabled = False
        If e Is Nothing Then Return
        If Len(txtName.Text) > 0 AndAlso cmbType1.SelectedIndex >= 0 AndAlso cmbState.SelectedIndex >= 0 Then
            btnOK.Enabled = True
        End If

    End Sub

    Private Sub txtName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyUp
        ' Any non-empty Tag stops Kind_valueChanged from overwriting a name the user typed.
        txtName.Tag = "User Input"
        Me.me_valueChanged(sender, e)

    End Sub

    Private Sub Kind_valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lccSmallKind.Leave, lccSmallKind.changed, lccStandard.Leave, lccStandard.changed
        If String.IsNullOrEmpty(txtName.Tag) AndAlso txtName.Enabled Then
            txtName.Text = lccStandard.Text & lccSmallKind.Text
        End If
        Me.me_valueChanged(sender, e)
    End Sub

    Private Sub xColorConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xColorConfig.Click
        ' The dialog is seeded with the current color, so cancelling leaves the swatch unchanged.
        xColorDialog1.Color = xColorShow.BackColor
        If xColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            xColorShow.BackColor = xColorDialog1.Color
            Me.me_valueChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Exactly one vapour input is active: the mol value when xUseMol is checked, otherwise the
    ''' liquid-in-vapour ratio.
    ''' </summary>
    Private Sub xUseMol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xUseMol.CheckedChanged
        xLabMol.Enabled = xUseMol.Checked
        xMolValue.Enabled = xUseMol.Checked
        Label10.Enabled = Not xUseMol.Checked
        xLiquidInVapour.Enabled = Not xUseMol.Checked
    End Sub
End Class
