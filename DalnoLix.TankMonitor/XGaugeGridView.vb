' Shows a list of gauge configurations in a grid that asks for each cell's value on demand.
' setDataSource keeps a reference to the list and sets the row count to match, and CellValueNeeded
' turns each field of the row's gauge into display text. Double-clicking a row raises changed for
' that gauge. The duty column gets a custom formatter when the control loads, and CellFormatting
' applies it.
Imports DalnoLix.Entity
Public Class XGaugeGridView


    Dim _gaugeList As List(Of TM_Gauge_Config)
    Public Sub setDataSource(pDS As List(Of TM_Gauge_Config))
        ' mLoaded becomes True even when Nothing is passed.
        mLoaded = True
        _gaugeList = pDS
        ' A Nothing list empties the grid instead of failing, and Refresh makes visible cells ask
        ' for their values again.
        If _gaugeList Is Nothing Then
            xDataGridView1.RowCount = 0
        Else
            xDataGridView1.RowCount = _gaugeList.Count
        End If
        xDataGridView1.Refresh()

    End Sub

    Private Sub xDataGridView1_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles xDataGridView1.CellValueNeeded
        ' The list is held by reference, so the caller can change its size without the grid's row
        ' count following, which these checks guard against.
        If _gaugeList Is Nothing OrElse _gaugeList.Count = 0 Then Return
        If e.RowIndex >= _gaugeList.Count OrElse e.RowIndex < 0 Then
            Return
        End If
        Select Case e.ColumnIndex
            Case Me.xColumnMeterAddress.Index
                e.Value = _gaugeList(e.RowIndex).fMeterAddress
            Case Me.xColumnTankName.Index
                ' The tank name is looked up by the gauge's tank GID each time the cell is drawn,
                ' and any non-success result shows the fixed fallback text.
                Dim temp = MyHub.mModuleMain.mConfigDataProxy.getTankNameByGID(_gaugeList(e.RowIndex).fTankGID)
                If temp.mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                    e.Value = temp.mValue
                Else
                    e.Value = "未知"
                End If
                temp = Nothing
            Case Me.xColumnClass.Index
                e.Value = TMEnumProvider.getGaugeClassText(_gaugeList(e.RowIndex).fGaugeType)
            Case Me.xColumnStatusText.Index
                e.Value = DalnoLix.Entity.EnumProvider.getStateText(_gaugeList(e.RowIndex).fState)
            Case Me.xColumnRemark.Index
                e.Value = _gaugeList(e.RowIndex).fRemark
            Case Me.xColumnDuty.Index
                e.Value = DalnoLix.Entity.EnumProvider.getGaugeDutyName(_gaugeList(e.RowIndex).fGaugeDuty)
            Case xColumnHide.Index
                ' mHide is nullable, and a missing value shows as False.
                e.Value = _gaugeList(e.RowIndex).mInnerExtend.mHide.GetValueOrDefault(False)
            Case xColumnName.Index
                e.Value = _gaugeList(e.RowIndex).fGaugeName
        End Select
    End Sub

    Public Event changed As EventHandler

    Public Function checkReady(Optional pThrowException As Boolean = False) As Boolean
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
    ''' 加载数据
    ''' </summary>
    Public Sub loadData()
    End Sub
    Dim _Loaded As Boolean = False
    Public Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property
    ''' <summary>
    ''' 保存数据
    ''' </summary>
    ''' <param name="pSaveToStorage">是否保存到数据库中</param>
    Public Sub saveData(pSaveToStorage As Boolean)
    End Sub

    Private Sub FrmGaugeGridView_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs only at run time, so the designer never reaches TMEnumProvider.
        If Not DesignMode Then
            xColumnDuty.DefaultCellStyle.FormatProvider = TMEnumProvider.mOne
        End If

    End Sub

    Private Sub xDataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles xDataGridView1.CellDoubleClick
        If _gaugeList Is Nothing OrElse e.RowIndex < 0 OrElse e.RowIndex >= _gaugeList.Count Then Return
        ' The sender is the gauge entity, not the grid, so handlers must cast it to
        ' TM_Gauge_Config.
        RaiseEvent changed(_gaugeList(e.RowIndex), e)
    End Sub

    Private Sub xDataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles xDataGridView1.CellFormatting
        If e.ColumnIndex <> xColumnDuty.Index Then Return
        ' Custom formatting runs only if the provider is an ICustomFormatter and a format string
        ' is set; otherwise the grid's default formatting is kept.
        If Not (e.CellStyle.FormatProvider Is Nothing) AndAlso TypeOf e.CellStyle.FormatProvider Is ICustomFormatter Then
            If Not String.IsNullOrEmpty(e.CellStyle.Format) Then
                e.Value = DirectCast(e.CellStyle.FormatProvider.GetFormat(GetType(ICustomFormatter)), ICustomFormatter).Format(e.CellStyle.Format, e.Value, e.CellStyle.FormatProvider)
                e.FormattingApplied = True
            End If
        End If
    End Sub
End Class
