' Reads and writes density correction rows tied to a tank and a correction type. save writes a
' changed list in its own transaction, and linkDelete clears a tank's rows in a transaction it is
' handed. getNear20 and getCount clear the shared mDBAgent conditions before building their own
' filter, and compareData gives getNear20 its final height order.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Entity

<DBLink(GetType(Base_TankDBAccess), "与罐数据关联")> Public Class DADensityCorrection
    Inherits DbArmorBase(Of ETDensityCorrection)

    ''' <summary>
    ''' Runs under the caller's transaction and removes every row whose fTankGID matches the linked
    ''' Config_Tank.
    ''' </summary>
    Public Overrides Sub linkDelete(ByVal pLinkObject As Object, ByVal pLinkData As Object, ByVal mTrans As IDbTransaction)
        Dim lData As DalnoLix.Entity.Config_Tank = pLinkData
        mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mNormalCommandTimeout
        mTran = mTrans
        mDBAgent.addCondition2("fTankGID", CompareType.Equal, lData.fGID)
        Me.mFunctions.deleteByCondition()
    End Sub
    Public Sub save(ByVal pTankGID As Guid, ByVal pCorrectionType As String, ByVal pList As DBList(Of ETDensityCorrection))
        beginTran()
        Try
            ' With more than 10 pending deletions, e.g. 11, the rows of this tank and type are
            ' deleted and the whole list is reinserted; with 10 or fewer, only the list's changes
            ' are submitted.
            If pList.deleteListCount > 10 Then
                Me.mCondition.fTankGID = pTankGID
                Me.mCondition.fCorrectionType = pCorrectionType
                mFunctions.deleteByCondition("fTankGID8CorrectionType")
                Me.insertAllAndSubmit(pList)
                pList.recycle()
            Else
                submit(pList)
            End If
            commitTran()
        Catch ex As Exception
            ' Rollback comes before logging and rethrowing, so a failed save leaves nothing
            ' written.
            rollbackTran()
            mBase.mDebugLog.writerError(Me, ex)
            Throw ex
        End Try
    End Sub

    Public Sub New()
        MyBase.New(SupportDb.sqlServer, mBase.connectionString)
    End Sub

    Public Function getNear20(ByVal fTankGID As Guid, ByVal pCorrectionType As String, ByVal pLevel As Double) As List(Of ETDensityCorrection)
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.none)
        mDBAgent.addConditionB("fCorrectionType", pCorrectionType, CompareType.Equal, LogicType.And)

        ' Only rows whose fEndTime is still in the future count.
        mDBAgent.addCondition2("fEndTime", CompareType.Big, Date.Now, "有效期")
        ' Ordering by distance from pLevel with 20 per page keeps the 20 nearest heights; for
        ' level 150, a row at 148 ranks before one at 160.
        mDBAgent.addOrder("ABS(" & pLevel & "-fHeight)", True)
        mDBAgent.pageSize = 20
        Dim result As List(Of ETDensityCorrection) = Me.mFunctions.getListByOuterCondition()
        ' Re-sorted so the nearest rows come back from lowest to highest height.
        result.Sort(AddressOf compareData)
        Return result
    End Function

    Public Function getCount(ByVal fTankGID As Guid, ByVal pCorrectionType As String) As Integer
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID, CompareType.Equal, LogicType.none)
        mDBAgent.addConditionB("fCorrectionType", pCorrectionType, CompareType.Equal, LogicType.And)
        Return mDBAgent.getCount(mTableName)
    End Function
    Public Shared Function compareData(ByVal pData1 As ETDensityCorrection, ByVal pData2 As ETDensityCorrection) As Integer
        ' Nothing sorts before any row, and equal heights compare as 0.
        If pData1 Is Nothing Then
            If pData2 Is Nothing Then
                Return 0
            Else
                Return -1
            End If
        End If
        If pData2 Is Nothing Then
            Return 1
        End If
        If pData1.fHeight = pData2.fHeight Then
            Return 0
        ElseIf pData1.fHeight > pData2.fHeight Then
            Return 1
        Else
            Return -1
        End If
    End Function


    Public Overrides Function getEmptyData(Optional ByVal pCreaterValue As Object = Nothing) As ETDensityCorrection
        Return New ETDensityCorrection()
    End Function
End Class
