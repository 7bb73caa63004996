' A user control that edits the serial port settings of one Config_CIU row. On Load it binds each
' combo box to a list from EnumProvider. Assigning mComRow at run time calls loadData, which
' selects the row's values in those lists and then marks the control as loaded. Selection and
' remark edits raise the changed event only after that point, so filling the controls does not
' report edits. saveData runs checkReady first and then copies the selected values back into the
' same row object.
Imports System.IO.Ports


Public Class UCCommPortConfig
    Implements IFormPart

    Private _comRow As Config_CIU
    ''' <summary>
    ''' Assigning Nothing only stores it; the controls keep their previous values.
    ''' </summary>
    Public Property mComRow() As Config_CIU
        Get
            Return _comRow
        End Get
        Set(ByVal value As Config_CIU)
            _comRow = value
            If _comRow Is Nothing Then Exit Property
            If DesignMode Then Exit Property
            If _comRow Is Nothing Then Exit Property
            loadData()
        End Set
    End Property

    ''' <summary>
    ''' Exposed through IFormPart.eChanged; raised with the control that changed as sender.
    ''' </summary>
    Private Event changed(ByVal sender As Object, ByVal e As EventArgs) Implements IFormPart.eChanged
    Public Sub loadData() Implements IFormPart.loadData
        If _comRow Is Nothing Then Exit Sub
        With _comRow
            boxCom.SelectedValue = .commPort
            cmbBaudrate.SelectedValue = .baudRate
            ' Enum.Parse turns the row's stored text into the System.IO.Ports value that the list
            ' items hold; text naming no member of the enum throws ArgumentException.
            boxParity.SelectedValue = [Enum].Parse(GetType(IO.Ports.Parity), .parity)
            boxFlowCtrl.SelectedValue = [Enum].Parse(GetType(IO.Ports.Handshake), .flowCtrl)
            boxDatabits.SelectedValue = .dataBits
            boxStopBits.SelectedValue = [Enum].Parse(GetType(IO.Ports.StopBits), .stopBits)

            xTextBoxRemark.Text = .fRemark
        End With
        ' Set last, so the SelectedIndexChanged events fired by the assignments above are ignored
        ' by the change handlers.
        _loaded = True
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPart.checkControl
    End Sub

    ''' <summary>
    ''' A new EnumProvider is created for each list, so no two boxes share one provider instance.
    ''' </summary>
    Private Sub loadSelect()
        Dim lProvider As New EnumProvider
        Me.boxCom.DataSource = lProvider.getActiveComList
        lProvider = New EnumProvider
        Me.cmbBaudrate.DataSource = lProvider.getBaudRateList()

        lProvider = New EnumProvider
        Me.boxParity.DataSource = lProvider.getParityList

        lProvider = New EnumProvider
        Me.boxFlowCtrl.DataSource = lProvider.getHandShakeTypeList

        lProvider = New EnumProvider
        Me.boxDatabits.DataSource = lProvider.getDataBitsList

        lProvider = New EnumProvider
        Me.boxStopBits.DataSource = lProvider.getStopBitsList

    End Sub

    Private _loaded As Boolean

    Public Property mLoaded() As Boolean Implements IFormPart.mLoaded
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' With pThrowException True, checkReady either returns True or throws FormPartException,
        ' so an incomplete form surfaces as an exception to the caller. _comRow must already be
        ' set.
        If Not checkReady(True) Then Exit Sub
        With _comRow
            .commPort = Me.boxCom.SelectedValue
            .baudRate = Me.cmbBaudrate.SelectedValue
            ' Parity, stop bits and handshake are written back as the enum values selected, while
            ' loadData reads them as text for Enum.Parse.
            .parity = Me.boxParity.SelectedValue
            .dataBits = Me.boxDatabits.SelectedValue
            .stopBits = Me.boxStopBits.SelectedValue
            .flowCtrl = Me.boxFlowCtrl.SelectedValue

            .fRemark = Me.xTextBoxRemark.Text
        End With
    End Sub

    Private Sub UCCommPortConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then Exit Sub
        loadSelect()
    End Sub
   

    Private Sub value_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxCom.SelectedIndexChanged, cmbBaudrate.SelectedIndexChanged, boxParity.SelectedIndexChanged, boxFlowCtrl.SelectedIndexChanged, boxDatabits.SelectedIndexChanged, boxStopBits.SelectedIndexChanged
        If DesignMode Then Exit Sub
        If Not mLoaded Then Exit Sub
        RaiseEvent changed(sender, e)


    End Sub

    Private Sub xTextBoxRemark_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xTextBoxRemark.KeyUp
        If DesignMode Then Exit Sub
        If Not mLoaded Then Exit Sub
        RaiseEvent changed(sender, e)
    End Sub


    ''' <summary>
    ''' Checks the boxes in a fixed order and stops at the first one with no selection. For example,
    ''' with no port chosen, the port message is thrown; with pThrowException False, the exception
    ''' is caught and False is returned instead.
    ''' </summary>
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean Implements IFormPart.checkReady
        Try
            If Me.boxCom.SelectedIndex < 0 Then
                Throw New FormPartException("请选择串口")
            End If

            If Me.cmbBaudrate.SelectedIndex < 0 Then
                Throw New FormPartException("请选择波特率")
            End If

            If Me.boxParity.SelectedIndex < 0 Then
                Throw New FormPartException("请选择奇偶校验")
            End If

            If boxFlowCtrl.SelectedIndex < 0 Then
                Throw New FormPartException("请选择流控制")
            End If

            If Me.boxDatabits.SelectedIndex < 0 Then
                Throw New FormPartException("请选择数据位")
            End If

            If Me.boxStopBits.SelectedIndex < 0 Then
                Throw New FormPartException("请选择停止位")
            End If
            Return True
        Catch ex As Exception
            If (pThrowException) Then
                Throw ex
            End If
            Return False
        End Try
    End Function


End Class
