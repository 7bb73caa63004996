''' <summary>
''' Lets a serial port act as an assistant to another main port. Set mComRow before mComList:
''' bindSelect leaves out the current row and other assistant ports only when the row is already
''' known. loadData, which skips detached rows, then sets the checkbox from fIsAssistant, selects
''' the main port whose mGID equals fAssistGID, refreshes control enabling and marks the control
''' loaded. Until then, the event handlers do nothing. Ticking the box rebinds and reselects.
''' checkReady rejects a ticked box with no main port chosen. saveData runs checkReady so that it
''' throws, then stores fIsAssistant, and stores fAssistGID as Guid.Empty when not assisting.
''' </summary>
Public Class UCCommportBackup
    Implements IFormPart

#Region "内部变量"

    Private _comList As List(Of Config_SerialPort)
    Private _comRow As Config_SerialPort

    Public Event changed As EventHandler Implements IFormPart.changed
    ''' <summary>
    ''' 内部数据已经加载完毕
    ''' </summary>
    ''' <remarks></remarks>
    Private _loaded As Boolean


#End Region

#Region "内部函数"

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        xLabelComMain.Enabled = xCheckBoxAssistant.Checked
        xComboBoxMainCom.Enabled = xCheckBoxAssistant.Checked

        MyHub.mBase.mSNControler.disableIfLessThenProfessional(GroupBox3, False)

        MyHub.mBase.mSNControler.disableAndUnCheckedIfLessThenProfessional(xCheckBoxAssistant, "")

    End Sub

#End Region

#Region "外部实现函数"
    ''' <summary>
    ''' 检查内部数据是否准备完成。准备完成，才存入数据库
    ''' </summary>
    ''' <param name="pThrowException"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try
            If mLoaded = False Then
                Return False
            End If

            If xCheckBoxAssistant.Checked AndAlso xComboBoxMainCom.SelectedIndex < 0 Then
                Throw New FormPartException("请选择要辅助的主串口，当主串口无法通讯时，辅助串口会自动启动")
            End If

            Return True

        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function
    ''' <summary>
    ''' 加载内部必须数据
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub loadData() Implements IFormPart.loadData
        If _comRow Is Nothing Then Return

        If _comRow.mRowState = DataRowState.Detached Then
            Return
        End If

        With _comRow
            '辅助串口
            xCheckBoxAssistant.Checked = .fIsAssistant
            loadCurrentAssist()
        End With

        checkControl(Me, False)

        _loaded = True
    End Sub

    Private Sub loadCurrentAssist()
        If xCheckBoxAssistant.Checked Then
            For Each item As Config_SerialPort In xComboBoxMainCom.Items
                If item.mGID = _comRow.fAssistGID Then
                    xComboBoxMainCom.SelectedItem = item
                    Exit For
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' 保存内部数据,不存入数据库
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        checkReady(True)

        With _comRow

            .fIsAssistant = xCheckBoxAssistant.Checked
            If xCheckBoxAssistant.Checked AndAlso xComboBoxMainCom.SelectedItem IsNot Nothing Then
                If xComboBoxMainCom.SelectedIndex < 0 Then
                    .fAssistGID = Guid.Empty
                Else
                    .fAssistGID = CType(xComboBoxMainCom.SelectedItem, Config_SerialPort).mGID
                End If

            Else
                .fAssistGID = Guid.Empty
            End If
        End With

    End Sub
#End Region

#Region "属性"

    ''' <summary>
    ''' 串口列表
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <ComponentModel.Browsable(False)> _
    Public Property mComList() As List(Of Config_SerialPort)
        Get
            Return _comList
        End Get
        Set(ByVal value As List(Of Config_SerialPort))
            _comList = value
            If _comList IsNot Nothing Then
                bindSelect()
            End If
        End Set
    End Property

    Private Sub bindSelect()

        If DesignMode Then
            Return
        End If

        If xComboBoxMainCom.DataSource IsNot Nothing Then
            xComboBoxMainCom.DataSource = Nothing
            System.Windows.Forms.Application.DoEvents()
        End If

        If _comList IsNot Nothing Then

            xComboBoxMainCom.DisplayMember = "fSerialPort"
            xComboBoxMainCom.ValueMember = "mGID"

            If _comRow IsNot Nothing Then
                xComboBoxMainCom.DataSource = _comList.Where( _
                                                Function(p1)
                                                    Return p1.mGID <> _comRow.mGID AndAlso p1.fIsAssistant = False
                                                End Function).ToList
            Else
                xComboBoxMainCom.DataSource = _comList
            End If

        Else
            xComboBoxMainCom.DataSource = Nothing
        End If

    End Sub
    ''' <summary>
    ''' 串口行
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <ComponentModel.Browsable(False)> _
    Public Property mComRow() As Config_SerialPort
        Get
            Return _comRow
        End Get
        Set(ByVal value As Config_SerialPort)
            _comRow = value

        End Set
    End Property

    ''' <summary>
    ''' 是否加载完毕
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mLoaded() As Boolean Implements IFormPart.mLoaded
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

#End Region

#Region "界面事件"


    Private Sub UCCommportBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then
            Return
        End If

    End Sub

    Private Sub xCheckBoxAssistant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xCheckBoxAssistant.CheckedChanged
        If DesignMode Then
            Return
        End If

        If mLoaded = False Then
            Return
        End If

        If xCheckBoxAssistant.Checked Then
            bindSelect()
            loadCurrentAssist()
            xComboBoxMainCom.Enabled = True
        Else
            xComboBoxMainCom.Enabled = False
        End If

        checkControl(Me, True)

        RaiseEvent changed(sender, e)
    End Sub
    Private Sub xComboBoxMainCom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxMainCom.SelectedIndexChanged
        If DesignMode Then
            Return
        End If

        If mLoaded = False Then
            Return
        End If

        checkControl(Me, True)

        RaiseEvent changed(sender, e)
    End Sub
#End Region

End Class
