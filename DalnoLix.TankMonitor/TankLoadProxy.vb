' Fills combo boxes with alert choices. One list holds the alert properties of tank data columns;
' the other holds the alert types the current user's rights allow, optionally narrowed by an alert
' field.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class TankLoadProxy
    Inherits DBLoadProxy

#Region "装载报警属性列"
    Public Sub loadTankAlertProperty(ByVal pCombox As ComboBox)

        If pCombox IsNot Nothing Then
            ' Value and display members are set before the data source so the binding picks them
            ' up at once; a Nothing combo box is ignored.
            pCombox.ValueMember = "mValue"
            pCombox.DisplayMember = "mText"

            pCombox.DataSource = TankDataColumn.getAlertEntityInfos()
        End If
    End Sub
#End Region

    Public Sub loadTankAlertType(ByVal pCombox As ComboBox, Optional ByVal pAlertField As DalnoLix.Entity.ATAlertFieldAttribute = Nothing)
        If pCombox IsNot Nothing Then
            Dim lenumProvider As DalnoLix.Entity.EnumProvider = New DalnoLix.Entity.EnumProvider

            pCombox.DisplayMember = "text"
            pCombox.ValueMember = "theValue"

            pCombox.DataSource = lenumProvider.getTankAlertTypeListByRight(DalnoLix.TankMonitor.MyHub.mBase.mUserManager.mRightManager(), pAlertField)
        End If
    End Sub

End Class
