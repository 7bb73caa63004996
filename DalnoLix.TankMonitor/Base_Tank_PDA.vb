' Reads and writes Base_Tank_P rows in the SQL Server table Base_Tank_P through the shared
' mDBAgent, keyed on tank GUID plus height. Unlike Base_Tank_HDA, it finds nearby rows with a
' single query ordered by distance from the requested height. The select list itself also carries
' a default order.
Imports Lorvinix.DBProxy.DBFacade
Imports Lorvinix.DBProxy
Public Class Base_Tank_PDA

    Inherits DbAccessBase(Of Base_Tank_P)

    ''' <summary>
    ''' Both the tank GUID and the exact height must match, joined with AND_.
    ''' </summary>
    Public Overloads Overrides Sub addKeyCondition(ByVal data1 As Base_Tank_P)
        mDBAgent.addConditionB("fTankGID", data1.fTankGID)
        mDBAgent.addConditionB("fHeight", data1.fHeight, CompareType.Equal, LogicType.AND_)

    End Sub
    Public Overloads Overrides Sub addKeyCondition(ByVal pKeys() As Object)
        mDBAgent.addConditionB("fTankGID", pKeys(0))
        mDBAgent.addConditionB("fHeight", pKeys(1), CompareType.Equal, LogicType.AND_)

    End Sub
    Public Overloads Overrides Sub addParameter(ByVal data1 As Base_Tank_P, ByVal insert As Boolean)
        mDBAgent.addParameterNumber("fVolume", data1.fVolume)
        mDBAgent.addParameterNumber("fHeight", data1.fHeight)
        mDBAgent.addParameterObject("fTankGID", data1.fTankGID, True)

    End Sub
    Public Overloads Overrides Sub addSelect()
        With mDBAgent
            .addSelect("fVolume")
            .addSelect("fHeight")
            .addSelect("fTankGID")
            ' Setting up the select list also adds ordering by fHeight, then fVolume, so queries
            ' that call addSelect get that order.
            .addOrder("fHeight", True)
            .addOrder("fVolume", True)
        End With
    End Sub
    Public Overloads Overrides Function loadFromReader(ByVal reader As System.Data.IDataReader, ByVal row As Integer) As Base_Tank_P
        Dim result As New Base_Tank_P
        With reader
            result.fVolume = .GetDouble(mDBAgent.getSelectIndex("fVolume"))
            result.fHeight = .GetDouble(mDBAgent.getSelectIndex("fHeight"))
            result.fTankGID = .GetGuid(mDBAgent.getSelectIndex("fTankGID"))

        End With
        Return result
    End Function
    Public Sub New()
        MyBase.New(SupportDb.SQLServerDB, mBase.connectionString)
        mTableName = "Base_Tank_P"
    End Sub
    ''' <summary>
    ''' 获取100行数据
    ''' </summary>
    Public Function getNear100(ByVal fTankGID As Guid, ByVal pLevel As Double) As List(Of Base_Tank_P)
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID)
        mDBAgent.addOrder("ABS(" & pLevel & "-fHeight)", True)
        mDBAgent.pageSize = 100
        Dim mResult As List(Of Base_Tank_P)
        mResult = mFunctions.getListByCondition()
        ' Restores ascending height order, because the query returns rows ordered by distance from
        ' pLevel.
        mResult.Sort(AddressOf compareData)
        Return mResult
    End Function
    ''' <summary>
    ''' 油罐容量表数量
    ''' </summary>
    ''' <param name="fTankGID">罐ID</param>
    Public Function getCount(ByVal fTankGID As Guid) As Integer
        mDBAgent.clearCondition()
        mDBAgent.addConditionB("fTankGID", fTankGID)
        Return mDBAgent.getCount(mTableName)
    End Function
    ''' <summary>
    ''' 对数据进行排序
    ''' </summary>
    Public Shared Function compareData(ByVal pData1 As Base_Tank_P, ByVal pData2 As Base_Tank_P) As Integer
        If pData1 Is Nothing Then
            If pData2 Is Nothing Then
                Return 0
            End If
            Return -1
        End If
        If pData2 Is Nothing Then
            Return 1
        End If
        If pData1.fHeight = pData2.fHeight Then
            Return 0
        End If
        If pData1.fHeight > pData2.fHeight Then
            Return 1
        End If
        Return -1
    End Function
End Class
