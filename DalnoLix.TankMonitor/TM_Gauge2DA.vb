' Maps TM_Gauge2 entities to the SQL Server table TM_Gauge2 through DBFacade.DbAccessBase, keyed
' on fGID. addSelect, addParameter and loadFromReader name the same columns, so a row round-trips,
' and a new column needs an entry in all three. The query functions add conditions to the shared
' mDBAgent and then call mFunctions.getListByCondition. Conditions therefore go in SQL order just
' before that call: the first takes LogicType.none and each later one names the logic joining it
' to the previous one. Results are ordered by fMeterAddress through addOrder in addSelect.
Imports DalnoLix.TankMonitor.Common
Imports Lorvinix.DBProxy

Public NotInheritable Class TM_Gauge2DA
    Inherits DBFacade.DbAccessBase(Of TM_Gauge2)

    Public Sub New()
        ' The connection string is read from MyHub.mBase once, when the object is built, so it
        ' must already be set by then. The table name is assigned after the base constructor has
        ' run.
        MyBase.New(SupportDb.sqlServer, MyHub.mBase.connectionString)
        mTableName = "TM_Gauge2"
    End Sub

    Public Overrides Sub addKeyCondition(ByVal data1 As TM_Gauge2)
        With mDBAgent
            .addConditionB("fGID", data1.mGID, CompareType.Equal, LogicType.none, "")
        End With
    End Sub

    ''' <summary>
    ''' Only pKeys(0) is used as the fGID value; extra keys are ignored, and an empty array fails on
    ''' the index.
    ''' </summary>
    Public Overrides Sub addKeyCondition(ByVal pKeys() As Object)
        With mDBAgent
            .addConditionB("fGID", pKeys(0), CompareType.Equal, LogicType.none, "")
        End With
    End Sub

    ''' <summary>
    ''' Every column is added whether insert is True or False, so inserts and updates carry the same
    ''' column set, including fGID.
    ''' </summary>
    Public Overrides Sub addParameter(ByVal data1 As TM_Gauge2, ByVal insert As Boolean)
        With mDBAgent
            .addParameterObject("fGID", data1.mGID, True, "")
            .addParameterNumber("fMeterAddress", data1.fMeterAddress, "")
            .addParameterObject("fTankGID", data1.fTankGID, True, "")
            .addParameterObject("fCommGID", data1.fCommGID, True, "")
            .addParameterBool("fIsAssistant", data1.fIsAssistant, "")
            .addParameterNumber("fGaugeType", data1.fGaugeType, "")
            .addParameterNumber("fDensityMeasureType", data1.fDensityMeasureType, "")
            .addParameterNumber("fTemMeasureType", data1.fTemMeasureType, "")
            .addParameterNumber("fPressMeasureType", data1.fPressMeasureType, "")
            .addParameterString("fCycleCommand", data1.fCycleCommand, 200, True, "")
            .addParameterNumber("fState", data1.fState, "")
            .addParameterString("fRemark", data1.mRemark, 200, False, "")
            .addParameterString("fLastUser", data1.mLastUser, 50, False, "")
            .addParameterDateTime("fLastTime", data1.mLastTime, "")
        End With
    End Sub

    ''' <summary>
    ''' loadFromReader finds each column by name through getSelectIndex, so a column read there must
    ''' also be selected here.
    ''' </summary>
    Public Overrides Sub addSelect()
        With mDBAgent
            .addSelect("fGID")
            .addSelect("fMeterAddress")
            .addSelect("fTankGID")
            .addSelect("fCommGID")
            .addSelect("fIsAssistant")
            .addSelect("fGaugeType")
            .addSelect("fDensityMeasureType")
            .addSelect("fTemMeasureType")
            .addSelect("fPressMeasureType")
            .addSelect("fCycleCommand")
            .addSelect("fState")
            .addSelect("fRemark")
            .addSelect("fLastUser")
            .addSelect("fLastTime")
            .addOrder("fMeterAddress", True)
        End With
    End Sub

    ''' <summary>
    ''' The typed reader getters fail on a NULL column, so stored rows need values in every selected
    ''' column, including fRemark, fLastUser and fCycleCommand. The row number passed in is kept in
    ''' mRowIndex.
    ''' </summary>
    Public Overrides Function loadFromReader(ByVal reader As System.Data.IDataReader, ByVal row As Integer) As TM_Gauge2
        Dim data1 As New TM_Gauge2
        With mDBAgent
            data1.mGID = reader.GetGuid(.getSelectIndex("fGID"))
            data1.fMeterAddress = reader.GetInt32(.getSelectIndex("fMeterAddress"))
            data1.fTankGID = reader.GetGuid(.getSelectIndex("fTankGID"))
            data1.fCommGID = reader.GetGuid(.getSelectIndex("fCommGID"))
            data1.fIsAssistant = reader.GetBoolean(.getSelectIndex("fIsAssistant"))
            data1.fGaugeType = reader.GetInt32(.getSelectIndex("fGaugeType"))
            data1.fDensityMeasureType = reader.GetInt32(.getSelectIndex("fDensityMeasureType"))
            data1.fTemMeasureType = reader.GetInt32(.getSelectIndex("fTemMeasureType"))
            data1.fPressMeasureType = reader.GetInt32(.getSelectIndex("fPressMeasureType"))
            data1.fCycleCommand = reader.GetString(.getSelectIndex("fCycleCommand"))
            data1.fState = reader.GetInt32(.getSelectIndex("fState"))
            data1.mRemark = reader.GetString(.getSelectIndex("fRemark"))
            data1.mLastUser = reader.GetString(.getSelectIndex("fLastUser"))
            data1.mLastTime = reader.GetDateTime(.getSelectIndex("fLastTime"))
        End With
        data1.mRowIndex = row
        Return data1
    End Function
    ''' <summary>
    ''' 根据状态获取数据
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getListByStatus(ByVal pStatus As DalnoLix.Contracts.Base.StatusEnum) As List(Of TM_Gauge2)
        ' The enum value is compared with the integer fState column. For example, passing
        ' StatusEnum.使用 returns only gauges in that state.
        mDBAgent.addConditionB("fState", pStatus, CompareType.Equal, LogicType.none, "")
        Return mFunctions.getListByCondition()
    End Function
    ''' <summary>
    ''' 根据油罐GID获取Gauge集合
    ''' </summary>
    ''' <param name="pTankGID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getListByTank(ByVal pTankGID As Guid) As List(Of TM_Gauge2)
        ' Returns every gauge of the tank in any state and of any type, ordered by meter address.
        mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.none, "")
        Return mFunctions.getListByCondition()
    End Function
    ''' <summary>
    ''' 获取指定罐的Enrafer表集合
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getEnrafGaugeListByTank(ByVal pTankGID As Guid) As List(Of TM_Gauge2)
        ' Builds fTankGID = tank AND fState = 使用 AND (fGaugeType = enrafLeidaGauge OR fGaugeType =
        ' enrafServoGauge). For example, a servo gauge in state 使用 that belongs to another tank
        ' fails the first term and is left out.
        mDBAgent.addConditionB("fTankGID", pTankGID, CompareType.Equal, LogicType.none, "")
        mDBAgent.addConditionB("fState", DalnoLix.Contracts.Base.StatusEnum.使用, CompareType.Equal, LogicType.And, "")
        ' The bracket is needed. Without it AND binds tighter than OR, and servo gauges of any
        ' tank or state would be returned too. The first condition inside takes LogicType.none because
        ' addLogic already supplied the AND.
        mDBAgent.addLogic(LogicType.And)
        mDBAgent.beginBracket()
        mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge, CompareType.Equal, LogicType.none, "")
        mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.enrafServoGauge, CompareType.Equal, LogicType.Or, "")
        mDBAgent.endBracket()
        Return mFunctions.getListByCondition()
    End Function
    ''' <summary>
    ''' Same filter as getEnrafGaugeListByTank but across all tanks. fState comes first here, so it
    ''' takes LogicType.none, and the bracket keeps the OR confined to the two gauge types.
    ''' </summary>
    Public Function getEnrafGaugeList() As List(Of TM_Gauge2)
        mDBAgent.addConditionB("fState", DalnoLix.Contracts.Base.StatusEnum.使用, CompareType.Equal, LogicType.none, "")
        mDBAgent.addLogic(LogicType.And)
        mDBAgent.beginBracket()
        mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.enrafLeidaGauge, CompareType.Equal, LogicType.none, "")
        mDBAgent.addConditionB("fGaugeType", DalnoLix.ShareModule.EnumGaugeClass.enrafServoGauge, CompareType.Equal, LogicType.Or, "")
        mDBAgent.endBracket()
        Return mFunctions.getListByCondition()
    End Function
End Class
