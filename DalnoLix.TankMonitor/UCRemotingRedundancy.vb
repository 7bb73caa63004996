' Edits the remoting settings held on the shared MyHub.mModuleMain.mProperty object and tells the
' host form when the user alters them. loadData copies the stored values into the inputs, sets
' mLoaded, and then applies the enable state. Every edit handler goes through checkControl, which
' enables or disables the inputs and raises changed. saveData writes the inputs back onto the same
' shared object.
Imports DalnoLix.Entity

Public Class UCRemotingRedundancy

#Region "IFormPart 实现 "

    Public Event changed As EventHandler

    Public Sub checkControl(sender As Object, pIsChange As Boolean)
        ' Nothing happens until loadData has finished, so the initial control values set during
        ' loading neither toggle inputs nor raise changed.
        If Not mLoaded Then Return

        ' Both groups and all their labels and inputs follow the single enable checkbox, so
        ' clearing it greys out the host, server and client settings together.
        Me.GroupBox1.Enabled = Me.xRemotingEnable.Checked
        Me.Label5.Enabled = Me.xRemotingEnable.Checked
        Me.xHostPort.Enabled = Me.xRemotingEnable.Checked

        Me.GroupBox2.Enabled = Me.xRemotingEnable.Checked
        Me.Label6.Enabled = Me.xRemotingEnable.Checked
        Me.xRemotingServer.Enabled = Me.xRemotingEnable.Checked
        Me.Label8.Enabled = Me.xRemotingEnable.Checked
        Me.Label7.Enabled = Me.xRemotingEnable.Checked
        Me.xServerPort2.Enabled = Me.xRemotingEnable.Checked
        Me.Label9.Enabled = Me.xRemotingEnable.Checked
        Me.xClientPort.Enabled = Me.xRemotingEnable.Checked

        ' Only the edit handlers pass True; loadData and saveData pass False, so the host is not
        ' told about changes it caused itself.
        If pIsChange Then

            RaiseEvent changed(sender, EventArgs.Empty)

        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try

            Return True

        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function


    Public Sub loadData()

        Dim lProperty As MyProperty = MyHub.mModuleMain.mProperty
        Me.xRemotingEnable.Checked = lProperty.mRemotingEnable
        Me.xHostPort.Value = lProperty.mRemotingHostPort
        Me.xClientPort.Value = lProperty.mRemotingClientPort
        Me.xRemotingServer.Text = lProperty.mRemotingServer
        Me.xServerPort2.Value = lProperty.mRemotingServerPort

        lProperty = Nothing
        ' Setting mLoaded before checkControl lets the enable step run, while the assignments
        ' above have already raised their change events and been ignored.
        mLoaded = True

        checkControl(Me, False)

    End Sub

    Private _Loaded As Boolean
    Public Property mLoaded() As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value

        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean)

        Dim lProperty As MyProperty = MyHub.mModuleMain.mProperty
        lProperty.mRemotingEnable = Me.xRemotingEnable.Checked
        ' Decimal.ToInt32 drops any fractional part, so 8080.9 is stored as 8080.
        lProperty.mRemotingHostPort = Decimal.ToInt32(Me.xHostPort.Value)
        lProperty.mRemotingServerPort = Decimal.ToInt32(Me.xServerPort2.Value)
        lProperty.mRemotingClientPort = Decimal.ToInt32(Me.xClientPort.Value)
        lProperty.mRemotingServer = Me.xRemotingServer.Text


        checkControl(Me, False)

    End Sub

#End Region
    Private Sub UCRemotingRedundancy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skipping loadData in the designer keeps the designer from reaching MyHub.
        If Not Me.DesignMode Then
            loadData()
        End If
    End Sub
    Private Sub valueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xClientPort.ValueChanged, xServerPort2.ValueChanged, xHostPort.ValueChanged, xRemotingServer.TextChanged, xRemotingEnable.CheckedChanged
        If Not Me.DesignMode AndAlso mLoaded Then
            checkControl(sender, True)
        End If
    End Sub

    ''' <summary>
    ''' Key releases in the three port inputs also report a change, so one edit can raise changed
    ''' more than once.
    ''' </summary>
    Private Sub xServerPort_KeyUp(sender As Object, e As KeyEventArgs) Handles xHostPort.KeyUp, xServerPort2.KeyUp, xClientPort.KeyUp
        If Not Me.DesignMode AndAlso mLoaded Then
            checkControl(sender, True)
        End If
    End Sub

    Private Sub xRemotingBackupEnable_CheckedChanged(sender As Object, e As EventArgs)
        If Not Me.DesignMode AndAlso mLoaded Then
            checkControl(sender, True)
        End If
    End Sub
End Class
