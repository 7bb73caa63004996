''' <summary>
''' Builds and stores one database row for each access to a gauge. The constructor fills in the
''' gauge, tank, current user, access type, manual flag and a new GID. beginRecord stamps the start
''' time and command, and endRecord stamps the end time, result and remark, can save a tank
''' snapshot, then inserts the row. The expected order is New, beginRecord, endRecord, then Dispose,
''' for example through a Using block. Dispose releases the underlying record and sets it to
''' Nothing, so calling beginRecord or endRecord afterwards throws NullReferenceException.
''' </summary>
Public Class GaugeAccessRecord
    Implements IDisposable

    Private _record As TM_GaugeAccessRecordset

    Public Sub beginRecord(pCommand As String)
        _record.fBeginTime = DateTime.Now
        _record.fCommand = pCommand
    End Sub

    Public Sub endRecord(pResult As String, pSaveHistory As Boolean, pRemark As String)
        _record.fEndTime = DateTime.Now
        _record.fResult = pResult
        _record.fRemark = pRemark

        ' When lessProfessional is true, the timestamps and result are set but no snapshot is
        ' taken and nothing is written to the database.
        If MyHub.mBase.mSNControler.lessProfessional Then Return
        ' The snapshot is keyed by this record's tank GID and GID, and the returned id is kept in
        ' fHistoryGID so the access row links to that history.
        If pSaveHistory Then _record.fHistoryGID = MyHub.mModuleMain.mTankFarm.saveSnapeData(_record.fTankGID, _record.fGID)

        Using _db As New TM_GaugeAccessRecordsetDBAccess()
            Try
                ' A ChangeConflictException from the insert is caught and ignored, so endRecord
                ' returns normally in that case, while any other exception reaches the caller.
                _db.insertAndSubmit(_record, False)
            Catch ex As System.Data.Linq.ChangeConflictException
            End Try
        End Using
    End Sub


    Public Sub New(pGaugeGID As Guid, pTankGID As Guid, pType As EnumGaugeAccessType, pHand As Boolean)
        _record = New TM_GaugeAccessRecordset()
        _record.fGaugeGID = pGaugeGID
        ' Each instance gets its own GID, which is also passed to saveSnapeData to tie the
        ' snapshot to this access.
        _record.fGID = Guid.NewGuid
        _record.fTankGID = pTankGID
        _record.fUser = MyHub.mBase.mUserName
        _record.fType = pType
        _record.fHandAccess = pHand
    End Sub

    ''' <summary>
    ''' Returns Chinese display text for each listed access type, and an empty string for any other
    ''' value.
    ''' </summary>
    Public Shared Function getGaugeAccessTypeText(pType As EnumGaugeAccessType) As String
        Select Case pType
            Case EnumGaugeAccessType.servoDensityMeasure
                Return "伺服密度检测"
            Case EnumGaugeAccessType.manualCommand
                Return "手工命令"
            Case EnumGaugeAccessType.waterMeasure
                Return "水位检测"
            Case EnumGaugeAccessType.multiTemMeasure
                Return "多点温度检测"
            Case EnumGaugeAccessType.multiPressMeasure
                Return "多点压力检测"
            Case EnumGaugeAccessType.errorCodeMeasure
                Return "错语码读取"
            Case EnumGaugeAccessType.avgTemMeasure
                Return "平均温度计检测"
            Case Else
                Return ""
        End Select
    End Function


#Region " IDisposable Support "
    Private disposedValue As Boolean ' 检测冗余的调用。

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If _record IsNot Nothing Then _record.Dispose()
            End If

            _record = Nothing
        End If
        ' disposedValue makes repeated Dispose calls harmless, because the record is only disposed
        ' the first time.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Disposable(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
