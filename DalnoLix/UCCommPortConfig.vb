' Edits a Config_SerialPort record through six drop-down lists: port, baud rate, parity, flow
' control, data bits and stop bits. Assigning mComRow binds the lists and selects the record's
' values through loadData. saveData validates the lists with checkReady and writes the selections
' back to the record. Selection changes raise changed only while mLoaded is True.
Option Strict On
Option Explicit On
Imports System.IO.Ports

Public Class UCCommPortConfig : Implements IFormPart

    ''' <summary>
    ''' Record being edited, shared by loadData and saveData; Nothing until mComRow is assigned.
    ''' </summary>
    Dim _portConfig As Config_SerialPort

    Public Property mComRow As Config_SerialPort

        Set(ByVal value As Config_SerialPort)
            _portConfig = value

            ' In the designer the value is stored but nothing is loaded.
            If Me.DesignMode Then
                Exit Property
            End If


            ' A Detached row is stored but not shown, so the lists keep whatever they held before.
            If _portConfig IsNot Nothing AndAlso _portConfig.mRowState <> DataRowState.Detached Then
                Me.loadData()
            End If
        End Set
        Get
            Return _portConfig
        End Get
    End Property

    Public Event changed As EventHandler Implements IFormPart.changed

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

    End Sub

    Public Sub loadData() Implements IMMSControl.loadData
        Dim obj As Config_SerialPort = _portConfig

        If obj Is Nothing Then
            Exit Sub
        End If

        ' The lists are rebound on every load and must be bound before the selections below, which
        ' look up items in these sources.
        Me.loadSelect()

        With obj
            If .fSerialPort IsNot Nothing Then
                ' FindStringExact returns -1 when the stored port is not listed, leaving the port
                ' box unselected so that checkReady fails on save.
                Me.boxCom.SelectedIndex = boxCom.FindStringExact(.fSerialPort)
            End If

            Me.cmbBaudrate.SelectedValue = .baudRate

            ' Each stored enum field is converted to text and parsed back into its enum type so it
            ' can match the list's values.
            Me.boxParity.SelectedValue = [Enum].Parse(GetType(Parity), CStr(.mParity))

            Me.boxFlowCtrl.SelectedValue = [Enum].Parse(GetType(Handshake), CStr(.mFlowCtrl))
            Me.boxDatabits.SelectedValue = .dataBits
            Me.boxStopBits.SelectedValue = [Enum].Parse(GetType(StopBits), CStr(.mStopBits))

        End With

        obj = Nothing
        ' This is set last, so selection changes made while the first load fills the lists raise
        ' no changed event.
        _loaded = True
    End Sub

    Private Sub loadSelect()
        Dim ep As EnumProvider = New EnumProvider
        Me.boxCom.DataSource = ep.getActiveComList()
        ep = New EnumProvider
        Me.cmbBaudrate.DataSource = ep.getBaudRateList()
        ep = New EnumProvider
        Me.boxParity.DataSource = ep.getParityList()
        ep = New EnumProvider
        Me.boxFlowCtrl.DataSource = ep.getHandShakeTypeList()
        ep = New EnumProvider
        Me.boxDatabits.DataSource = ep.getDataBitsList()
        ep = New EnumProvider
        Me.boxStopBits.DataSource = ep.getStopBitsList()
    End Sub
    Public Property mLoaded As Boolean Implements ILoadable.mLoaded
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IMMSControl.saveData
        ' With True, checkReady throws a FormPartException naming the first unselected list, so
        ' the record is written only when all six lists have a selection.
        If Not Me.checkReady(True) Then
            Exit Sub
        End If

        With _portConfig
            .fSerialPort = CStr(Me.boxCom.SelectedValue)

            .baudRate = CInt(Me.cmbBaudrate.SelectedValue)

            .mParity = CType(Me.boxParity.SelectedValue, Parity)
            .dataBits = CType(Me.boxDatabits.SelectedValue, Integer)

            .mStopBits = CType(Me.boxStopBits.SelectedValue, StopBits)

            .mFlowCtrl = CType(Me.boxFlowCtrl.SelectedValue, Handshake)

            .mLastTime = Now
            .mLastUser = My.User.Name

            ' Only Unchanged rows are promoted; an Added or already Modified row keeps its state.
            If .mRowState = DataRowState.Unchanged Then
                .mRowState = DataRowState.Modified
            End If

        End With

    End Sub


    Private Sub UCCommPortConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then
            Exit Sub
        End If

        ' Without a record the lists are still bound, so the boxes are not empty when mComRow was
        ' never assigned.
        If Not _loaded Then
            loadSelect()
        End If
    End Sub

    Private Sub value_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxCom.SelectedIndexChanged, boxFlowCtrl.SelectedIndexChanged, boxDatabits.SelectedIndexChanged, boxStopBits.SelectedIndexChanged, boxParity.SelectedIndexChanged, cmbBaudrate.SelectedIndexChanged
        If Me.DesignMode OrElse Not Me.mLoaded Then
            Exit Sub
        End If

        Me.checkControl(Me, True)

        RaiseEvent changed(sender, e)
    End Sub


    Private Sub xTextBoxRemark_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.DesignMode OrElse Not Me.mLoaded Then
            Exit Sub
        End If
        Me.checkControl(Me, True)

        RaiseEvent changed(sender, e)
    End Sub

    Private _loaded As Boolean
    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IMMSControl.checkReady
        Try
            ' Checks run in a fixed order, so only the first missing selection is reported.
            If Me.boxCom.SelectedIndex < 0 Then Throw New FormPartException("请选择串口")
            If Me.cmbBaudrate.SelectedIndex < 0 Then Throw New FormPartException("请选择波特率")

            If Me.boxParity.SelectedIndex < 0 Then Throw New FormPartException("请选择奇偶校验")
            If Me.boxFlowCtrl.SelectedIndex < 0 Then Throw New FormPartException("请选择流控制")
            If Me.boxDatabits.SelectedIndex < 0 Then Throw New FormPartException("请选择数据位")

            If Me.boxStopBits.SelectedIndex < 0 Then Throw New FormPartException("请选择停止位")

            Return True
        Catch ex As Exception
            ' The exception is rethrown when the caller asks for it; otherwise the failure is
            ' reported as False.
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try

    End Function
End Class
