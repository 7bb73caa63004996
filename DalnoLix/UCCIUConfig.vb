''' <summary>
''' Edits the CIU address of a serial port row. Assigning mComRow outside design mode copies
''' fCIUAddress into xAddress, unless the row is Nothing or detached. saveData writes xAddress back
''' to the row only, and checkReady returns True. Value changes and key releases in xAddress raise
''' changed only once mLoaded is True. Nothing in this control sets _loaded apart from the mLoaded
''' setter, so the host has to set mLoaded, or changed is never raised.
''' </summary>
Public Class UCCIUConfig
    Implements IFormPart

#Region "内部变量"

    Private _comRow As Config_SerialPort

    Public Event changed As EventHandler Implements IFormPart.changed
    ''' <summary>
    ''' 内部数据已经加载完毕
    ''' </summary>
    ''' <remarks></remarks>
    Private _loaded As Boolean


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

        With _comRow
            '设置CIU地址
            xAddress.Value = .fCIUAddress
        End With


    End Sub

    ''' <summary>
    ''' 保存内部数据,不存入数据库
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        With _comRow

            .fCIUAddress = xAddress.Value
        End With

    End Sub
#End Region

#Region "属性"

    Public Property mComRow() As Config_SerialPort
        Get
            Return _comRow
        End Get
        Set(ByVal value As Config_SerialPort)
            _comRow = value

            If DesignMode Then
                Return
            End If

            If _comRow IsNot Nothing AndAlso _comRow.mRowState <> DataRowState.Detached Then
                loadData()
            End If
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


    Private Sub UCCIUConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If DesignMode Then
            Return
        End If

    End Sub



    Private Sub xAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xAddress.ValueChanged
        If DesignMode Then
            Return
        End If

        If mLoaded = False Then
            Return
        End If

        RaiseEvent changed(sender, e)
    End Sub

    Private Sub xAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xAddress.KeyUp
        If DesignMode Then
            Return
        End If

        If mLoaded = False Then
            Return
        End If

        RaiseEvent changed(sender, e)
    End Sub
#End Region

End Class
