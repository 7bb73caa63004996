' A dialog that turns an observed oil density and temperature into a reference density and volume
' correction factor for one tank, using a calculator chosen by product class. The caller calls
' setTank, then setProduct, shows the form and, after OK, reads the four read-only result
' properties. Load fills the inputs from the tank's stored data and only then sets the loaded
' flag. After that, any edit arms the calculate button and disarms OK, and a successful
' calculation does the reverse. The buttons' Tag values act as the pending flags that checkControl
' reads.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200

Partial Public Class FrmOilDensityCalculator
    Inherits MaxFormBase

    Private WithEvents _Tank As TankBase
    Private _TankGID As Guid
    Private _productCalculator As OilCalculator
    Private _productClass As DalnoLix.ShareModule.EnumProductClass
    Private _productRow As DalnoLix.Entity.ProductEntity
    ''' <summary>
    ''' An unknown GID leaves the previous tank and GID in place, so the dialog keeps working on
    ''' whatever tank was set before.
    ''' </summary>
    Public Sub setTank(ByVal pTankGID As Guid)
        Dim pTankDict As Dictionary(Of Guid, TankBase) = MyHub.mModuleMain.mTankFarm.getTankObjectDict(False)
        If pTankDict.ContainsKey(pTankGID) Then
            _Tank = pTankDict(pTankGID)
            _TankGID = pTankGID
        End If
    End Sub

    ''' <summary>
    ''' The calculator is only built when a tank is already set, so setTank must be called first;
    ''' otherwise _productCalculator stays Nothing and both calculate buttons stop with a message.
    ''' </summary>
    Public Sub setProduct(ByVal pProductClass As DalnoLix.ShareModule.EnumProductClass, ByVal pProductRow As DalnoLix.Entity.ProductEntity)
        _productClass = pProductClass
        _productRow = pProductRow
        If _Tank IsNot Nothing Then
            _productCalculator = ProductCalculatorFactory.createCalculator(_Tank, pProductClass, False)
        End If
    End Sub

    ''' <summary>
    ''' Gates the change handlers so values written during Load do not count as user edits.
    ''' </summary>
    Public Property mLoaded() As Boolean
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A button is enabled only when pIsChange is True and its Tag is not Nothing. After an edit,
    ''' xButtonP20.Tag is "change" and OK_Button.Tag is Nothing, so calculate is enabled and OK is
    ''' disabled. Passing False disables both.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        xButtonP20.Enabled = pIsChange AndAlso xButtonP20.Tag IsNot Nothing
        OK_Button.Enabled = pIsChange AndAlso OK_Button.Tag IsNot Nothing
    End Sub
    ''' <summary>
    ''' Any edit to either input clears OK's flag, so a new calculation is needed before the dialog
    ''' can be accepted.
    ''' </summary>
    Private Sub xObsDensity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xObsTemperature.ValueChanged, xObsDensity.ValueChanged
        If mLoaded Then
            xButtonP20.Tag = "change"
            OK_Button.Tag = Nothing

            checkControl(sender, True)
        End If
    End Sub


    ''' <summary>
    ''' Repeats the ValueChanged reset for key presses in either input.
    ''' </summary>
    Private Sub xObsDensity_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xObsDensity.KeyUp, xObsTemperature.KeyUp
        If mLoaded Then
            xButtonP20.Tag = "change"
            OK_Button.Tag = Nothing

            checkControl(sender, True)
        End If
    End Sub
    Private _obsDensity As Double
    Private _obsTem As Double
    Private _refDensity As Double
    Private _vcf As Double
    Private Sub xButtonP20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonP20.Click
        If _Tank Is Nothing Then
            MsgBox("未知的罐无法进行计算。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If _productCalculator Is Nothing Then
            MsgBox("当前罐没有选择产品类型或此产品类型无对应计算器。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If


        ' A tank with no product name uses its own TR; otherwise the product row's fTR is used.
        If String.IsNullOrEmpty(_Tank.mProductName) Then
            _productCalculator.Tr = _Tank.mTR
        Else
            _productCalculator.Tr = _productRow.fTR
        End If

        ' These are stored before the calculation, so they change even when it then fails.
        _obsDensity = xObsDensity.Value
        _obsTem = xObsTemperature.Value
        Try
            Dim pRes = _productCalculator.getRefDensityByObs(_obsDensity, _obsTem)
            ' On a failed result or an exception, both buttons are disabled and _refDensity and
            ' _vcf keep their previous values.
            If pRes.mResult = EMHandleResult.handleOK Then
                _refDensity = pRes.mValue.mRefDensity.GetValueOrDefault(0)
                _vcf = pRes.mValue.mVCF.GetValueOrDefault(0)
            Else
                MsgBox(pRes.mInfo, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                checkControl(Me, False)
                Exit Sub
            End If
            pRes = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)

            checkControl(Me, False)
            Exit Sub
        End Try
        ' F1 rounds to one decimal place, so 845.27 is shown as "845.3".
        xRefDensity.Text = _refDensity.ToString("F1")
        xVCF.Text = _vcf

        ' Swaps the flags so calculate is disabled and OK is enabled until the next edit.
        xButtonP20.Tag = Nothing
        OK_Button.Tag = "changed"
        checkControl(Me, True)

    End Sub
    ''' <summary>
    ''' Along with the next three properties, returns the values from the last calculate click.
    ''' </summary>
    Public ReadOnly Property mObsDensity() As Double
        Get
            Return _obsDensity
        End Get
    End Property
    Public ReadOnly Property mObsTem() As Double
        Get
            Return _obsTem
        End Get
    End Property
    Public ReadOnly Property mRefDensity() As Double
        Get
            Return _refDensity
        End Get
    End Property
    Public ReadOnly Property mVCf() As Double
        Get
            Return _vcf
        End Get
    End Property
    ''' <summary>
    ''' Copies only the stored fields that have values, so controls for empty fields keep their
    ''' designer defaults.
    ''' </summary>
    Private Sub FrmOilDensityCalculator_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _Tank IsNot Nothing Then
            With _Tank

                If _Tank.mData.fObsDensity.HasValue Then
                    xObsDensity.Value = _Tank.mData.fObsDensity.Value
                End If
                If _Tank.mData.fObsTemperature.HasValue Then
                    xObsTemperature.Value = _Tank.mData.fObsTemperature.Value
                End If
                If _Tank.mData.fRefDensity.HasValue Then
                    xRefDensity.Text = _Tank.mData.fRefDensity.Value
                End If
                If _Tank.mData.fVCF.HasValue Then
                    xVCF.Text = _Tank.mData.fVCF.Value
                End If
            End With
        End If
        _loaded = True
    End Sub

    ''' <summary>
    ''' Runs the reverse conversion from the displayed reference density and VCF and only shows the
    ''' result; stored fields and button states are left unchanged.
    ''' </summary>
    Private Sub xRef2Obs_Click(sender As Object, e As EventArgs) Handles xRef2Obs.Click
        If _Tank Is Nothing Then
            MsgBox("未知的罐无法进行计算。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If _productCalculator Is Nothing Then
            MsgBox("当前罐没有选择产品类型或此产品类型无对应计算器。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If


        If String.IsNullOrEmpty(_Tank.mProductName) Then
            _productCalculator.Tr = _Tank.mTR
        Else
            _productCalculator.Tr = _productRow.fTR
        End If

        Dim pRefDensity As Double = Double.Parse(xRefDensity.Text)
        Dim pVCF As Double = Double.Parse(xVCF.Text)

        MsgBox(_productCalculator.getObsDensityByVCF(pRefDensity, pVCF))
    End Sub
End Class
