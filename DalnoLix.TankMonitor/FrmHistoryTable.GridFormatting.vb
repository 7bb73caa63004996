' Customizes how the history grid shows its cells. CellFormatting passes a cell to a custom
' formatter when the cell's style has both a format string and a provider that implements
' ICustomFormatter. DataBindingComplete fills the three user-defined columns of each row bound to
' TankHistoryData from that row's extend command object, following the module-wide property
' settings. The two handlers share no state.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy.DBArmor.Extend

Partial Public Class FrmHistoryTable
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub xDataGridView1_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles xDataGridView1.CellFormatting

        ' Only a provider that itself implements ICustomFormatter is used, and an empty format
        ' leaves the grid's default formatting in place.
        If TypeOf e.CellStyle.FormatProvider Is ICustomFormatter Then
            If Not String.IsNullOrEmpty(e.CellStyle.Format) Then
                ' The formatter is taken from GetFormat, so the provider chooses which object does
                ' the formatting.
                Dim formatter As ICustomFormatter = CType(e.CellStyle.FormatProvider.GetFormat(GetType(ICustomFormatter)), ICustomFormatter)
                e.Value = formatter.Format(e.CellStyle.Format, e.Value, e.CellStyle.FormatProvider)
                ' Setting FormattingApplied stops the grid from formatting the returned value
                ' again.
                e.FormattingApplied = True
            End If
        End If
    End Sub

    Private Sub xDataGridView1_DataBindingComplete_1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridView1.DataBindingComplete
        ' Other list changes, such as single-item edits or deletions, leave the user-defined
        ' columns as they are.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            For Each lRowInfo As DataGridViewRow In Me.xDataGridView1.Rows

                Dim lData = lRowInfo.DataBoundItem
                ' Rows bound to any other type are skipped.
                If TypeOf lData Is TankHistoryData Then
                    Dim lHintData = CType(lData, TankHistoryData)

                    With MyHub.mModuleMain.mProperty
                        ' Each column is written only when its switch is on and its lookup string
                        ' is set, so with both unset the cell keeps its bound value.
                        If .mEnrafGPUExtendCommandUD1Enable AndAlso Not String.IsNullOrEmpty(.mEnrafGPUExtendCommandUD1) Then
                            Me.xDataGridView1.Rows(lRowInfo.Index).Cells(Me.xColumnUD1.Index).Value = ClassHelper.getObjectValue(lHintData.mInnerExtend.mEnrafGPUExtendCommand, .mEnrafGPUExtendCommandUD1)
                        End If

                        If .mEnrafGPUExtendCommandUD2Enable AndAlso Not String.IsNullOrEmpty(.mEnrafGPUExtendCommandUD2) Then
                            Me.xDataGridView1.Rows(lRowInfo.Index).Cells(Me.xColumnUD2.Index).Value = ClassHelper.getObjectValue(lHintData.mInnerExtend.mEnrafGPUExtendCommand, .mEnrafGPUExtendCommandUD2)
                        End If

                        If .mEnrafGPUExtendCommandUD3Enable AndAlso Not String.IsNullOrEmpty(.mEnrafGPUExtendCommandUD3) Then
                            Me.xDataGridView1.Rows(lRowInfo.Index).Cells(Me.xColumnUD3.Index).Value = ClassHelper.getObjectValue(lHintData.mInnerExtend.mEnrafGPUExtendCommand, .mEnrafGPUExtendCommandUD3)
                        End If

                    End With
                End If

            Next
        End If
    End Sub


End Class
