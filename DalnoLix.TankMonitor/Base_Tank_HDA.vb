' Reads and writes Base_Tank_H rows in a SQL Server table of the same name, and finds the rows
' around a given height or volume for one tank. Every query is built on the shared mDBAgent: a
' method clears it, adds conditions, order and page size, then runs it through mFunctions. Each
' lookup therefore has to reset the agent before adding its own terms.
Imports Lorvinix.DBProxy.DBFacade
Imports Lorvinix.DBProxy
Public Class Base_Tank_HDA

    Inherits DbAccessBase(Of Base_Tank_H)

    ''' <summary>
    ''' The row key is the tank GUID AND the exact height; both must match.
    ''' </summary>
    Public Overloads Overrides Sub addKeyCondition(ByVal data1 As Base_Tank_H)
        mDBAgent.addConditionB("fTankGID", data1.fTankGID)
        mDBAgent.addConditionB("fHeight", data1.fHeight, CompareType.Equal, LogicType.AND_)

    End Sub
    ''' <summary>
    ''' pKeys(0) must be the tank GUID and pKeys(1) the height; an array shorter than two throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Overloads Overrides Sub addKeyCondition(ByVal pKeys() As Object)
        mDBAgent.addConditionB("fTankGID", pKeys(0))
        mDBAgent.addConditionB("fHeight", pKeys(1), CompareType.Equal, LogicType.AND_)

    End Sub
    Public Overloads Overrides Sub addParameter(ByVal data1 As Base_Tank_H, ByVal insert As Boolean)
        mDBAgent.addParameterNumber("fVolume", data1.fVolume)
        mDBAgent.addParameterNumber("fHeight", data1.fHeight)
        mDBAgent.addParameterObject("fTankGID", data1.fTankGID, True)

    End Sub
    Public Overloads Overrides Sub addSelect()
        With mDBAgent
            .addSelect("fVolume")
            .addSelect("fHeight")
            .addSelect("fTankGID")

        End With
    End Sub
    Public Overloads Overrides Function loadFromReader(ByVal reader As System.Data.IDataReader, ByVal row As Integer) As Base_Tank_H
        Dim result As New Base_Tank_H
        With reader
            result.fVolume = .GetDouble(mDBAgent.getSelectIndex("fVolume"))
            result.fHeight = .GetDouble(mDBAgent.getSelectIndex("fHeight"))
            result.fTankGID = .GetGuid(mDBAgent.getSelectIndex("fTankGID"))

        End With
        Return result
    End Function
    Public Sub New()
        MyBase.New(SupportDb.SQLServerDB, mBase.connectionString)
        mTableName = "Base_Tank_H"
    End Sub
    ''' <summary>
    ''' Runs two queries for the tank, one for heights on the Heigh side of pLevel and one for the
    ''' Low side, each with pageSize 50 and opposite order flags on fHeight, then merges them and
    ''' sorts the result by height.
    ''' </summary>
    Public Function getNear100(ByVal fTankGID As Guid, ByVal pLevel As Double) As List(Of Base_Tank_H)

        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID)
        mDBAgent.addConditionB2("fHeight", CompareType.Heigh, pLevel, LogicType.AND_, "大于此高度")
        mDBAgent.addOrder("fHeight", True)
        Dim mResult As List(Of Base_Tank_H)
        mResult = mFunctions.getListByCondition()
        ' clearAll drops the first query's condition and order so they do not combine with the
        ' second query's terms.
        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID)
        mDBAgent.addConditionB2("fHeight", CompareType.Low, pLevel, LogicType.AND_, "小于此高度")
        mDBAgent.addOrder("fHeight", False)
        Dim mResult2 As List(Of Base_Tank_H)
        mResult2 = mFunctions.getListByCondition()
        If Not mResult2 Is Nothing AndAlso mResult2.Count > 0 Then
            mResult.AddRange(mResult2)
        End If
        ' Whatever order each query returns, this sort leaves one list ascending by fHeight; for
        ' example, merged heights 1.2, 1.1, 0.9, 0.8 become 0.8, 0.9, 1.1, 1.2.
        mResult.Sort(AddressOf compareData)
        Return mResult
    End Function
    ''' <summary>
    ''' Uses the same two-query merge as getNear100, but the conditions and ordering use fVolume
    ''' around pVolume.
    ''' </summary>
    Public Function getNear100ByVolume(ByVal fTankGID As Guid, ByVal pVolume As Double) As List(Of Base_Tank_H)

        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID)
        mDBAgent.addConditionB2("fVolume", CompareType.Heigh, pVolume, LogicType.AND_, "大于此体积")
        mDBAgent.addOrder("fVolume", True)
        Dim mResult As List(Of Base_Tank_H)
        mResult = mFunctions.getListByCondition()
        mDBAgent.clearAll()
        mDBAgent.pageSize = 50
        mDBAgent.addConditionB("fTankGID", fTankGID)
        mDBAgent.addConditionB2("fVolume", CompareType.Low, pVolume, LogicType.AND_, "小于此体积")
        mDBAgent.addOrder("fVolume", False)
        Dim mResult2 As List(Of Base_Tank_H)
        mResult2 = mFunctions.getListByCondition()
        If Not mResult2 Is Nothing AndAlso mResult2.Count > 0 Then
            mResult.AddRange(mResult2)
        End If
        ' compareData compares fHeight, so this list is ordered by height, not by the volume used
        ' to select it.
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
    Public Shared Function compareData(ByVal pData1 As Base_Tank_H, ByVal pData2 As Base_Tank_H) As Integer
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
