' Shows one row for each readable TankData property marked with StillMonitorFieldAttribute, so the
' user can choose which fields to monitor for the tank in mTankGID and set a wave value for each.
' Load first reads the tank's stored configs into _ConfigList, then builds the rows from them,
' then sets mLoaded. OK rewrites the tank's stored configs from the checked rows. Callers must set
' mTankGID before the form loads.
Imports DevComponents.DotNetBar
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Public Class FMMonitorField


    Private _ConfigList As List(Of TankStillMonitorConfig)
    Protected Sub showField()
        Dim pps() As System.Reflection.PropertyInfo = GetType(TankData).GetProperties()
        For Each pi As System.Reflection.PropertyInfo In pps
            If pi.CanRead AndAlso pi.IsDefined(GetType(StillMonitorFieldAttribute), True) Then
                Dim sma As StillMonitorFieldAttribute = System.Attribute.GetCustomAttribute(pi, GetType(StillMonitorFieldAttribute))

                Dim ic As New ItemContainer()
                ic.LayoutOrientation = eOrientation.Horizontal
                xItems.Items.Add(ic)
                Dim cb As New CheckBoxItem
                cb.Text = sma.mCaption
                cb.TextVisible = False

                cb.Name = pi.Name
                AddHandler cb.CheckedChanged, AddressOf checkboxChanged
                ic.SubItems.Add(cb)
                Dim tl As New LabelItem()
                tl.Text = sma.mCaption
                tl.Width = 120
                ic.SubItems.Add(tl)
                Dim wl As New LabelItem()
                wl.Text = "波动副度"
                ic.SubItems.Add(wl)

                ' Finds the stored config by tank and property name; a property with no stored
                ' config keeps the attribute's default value and stays unchecked.
                Dim cfg As TankStillMonitorConfig = _ConfigList.Find(Function(p1) p1.fTankGID = mTankGID AndAlso p1.fDataField = pi.Name)
                Dim tx As New TextBoxItem()
                tx.Text = sma.mDefaultWaveValue
                ic.SubItems.Add(tx)
                AddHandler tx.TextChanged, AddressOf valueTextChanged
                ' Setting Checked and Text here fires the change handlers, but they do nothing
                ' because mLoaded is still False during Load.
                If Not cfg Is Nothing Then
                    cb.Checked = True
                    tx.Text = cfg.fWaveValue
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' showField must run after loadData because it reads _ConfigList, and mLoaded is set last so
    ''' that building the rows raises no changed event.
    ''' </summary>
    Private Sub FMMonitorField_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadData()
        showField()
        checkReady()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' OK is enabled only once loading has finished.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        If mLoaded Then
            xOK.Enabled = True
            Return True
        Else
            xOK.Enabled = False
            Return False
        End If
    End Function

    Public Sub loadData()
        Using dba As New TankStillMonitorConfigDBAccess()
            dba.mCondition.fTankGID = mTankGID
            _ConfigList = dba.mFunctions.getListByCondition("fTankGID")
        End Using
    End Sub

    Public Property mLoaded As Boolean

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Dim vFItems As List(Of TankStillMonitorConfig) = New List(Of TankStillMonitorConfig)
        For Each bi As BaseItem In xItems.Items
            If TypeOf bi Is ItemContainer Then
                Dim ic As ItemContainer = bi
                ' Relies on the row layout built in showField: sub-item 0 is the checkbox and
                ' sub-item 3 is the value textbox.
                Dim chkbox As CheckBoxItem = ic.SubItems(0)

                If chkbox.Checked = True Then
                    Dim cfg As New TankStillMonitorConfig()
                    cfg.fTankGID = mTankGID
                    cfg.fDataField = chkbox.Name
                    cfg.fDataFieldText = chkbox.Text
                    Dim dv As Double
                    ' If the text does not parse as a number, dv stays 0, so "abc" is saved as a
                    ' wave value of 0.
                    Double.TryParse(CType(ic.SubItems(3), TextBoxItem).Text, dv)
                    cfg.fWaveValue = dv
                    vFItems.Add(cfg)
                End If
            End If
        Next
        ' Deletes every config row for the tank and then inserts only the checked rows, so
        ' unchecking a field removes it. If no box is checked, the tank is left with no rows.
        Using dba As New TankStillMonitorConfigDBAccess()
            dba.mCondition.fTankGID = mTankGID
            dba.mFunctions.deleteByCondition("fTankGID")
            dba.insertAllAndSubmit(vFItems)
        End Using

    End Sub

    Public Event changed(ByVal sender As Object, ByVal e As EventArgs)

    Public Property mTankGID As Guid

    Private Sub checkboxChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs)

        ' Ignores events raised while the rows are being built.
        If mLoaded Then
            checkReady()
            RaiseEvent changed(Me, e)
        End If
    End Sub

    Private Sub valueTextChanged(sender As Object, e As EventArgs)
        If mLoaded Then
            checkReady()
            RaiseEvent changed(Me, e)
        End If

    End Sub

    Private Sub xOK_Click(sender As Object, e As EventArgs) Handles xOK.Click
        saveData(True)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub xCancel_Click(sender As Object, e As EventArgs) Handles xCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
