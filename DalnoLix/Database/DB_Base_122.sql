-- Base schema of the DalnoLix database at version 122 (dbo.FunVersion() = 122): every table the program reads,
-- in the shape it had before the upgrade scripts of DBUpdate; DBUpdate then brings it to 128.
-- Run on a new, empty catalog, split on "GO" + CRLF, in one transaction (as DBUpdate runs its scripts).
-- key/value settings (DBReg, DSAppReg, DalnoLix.Entity ETDBReg)
CREATE TABLE [dbo].[AppReg] (
    [fGID] uniqueidentifier NULL,
    [fOwnerGID] uniqueidentifier NOT NULL,
    [fRegClass] nvarchar(50) NOT NULL,
    [fRegName] nvarchar(50) NOT NULL,
    [fRegValue] nvarchar(200) NULL DEFAULT (N''),
    [fUpdator] nvarchar(50) NULL,
    [fUpdateTime] datetime NULL,
    CONSTRAINT [PK_AppReg] PRIMARY KEY CLUSTERED ([fOwnerGID] ASC, [fRegClass] ASC, [fRegName] ASC)
)
GO
-- messages; the history purge deletes rows by operateTime and state
CREATE TABLE [dbo].[AppMessages] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [title] nvarchar(250) NULL,
    [content] nvarchar(max) NULL,
    [state] int NULL DEFAULT ((0)),
    [operatorID] nvarchar(50) NULL,
    [operateTime] datetime NULL,
    CONSTRAINT [PK_AppMessages] PRIMARY KEY CLUSTERED ([intID] ASC)
)
GO
-- system and user log (ETSysLogs)
CREATE TABLE [dbo].[MAX_Logs] (
    [fLogID] bigint IDENTITY(1,1) NOT NULL,
    [fLogType] int NULL DEFAULT ((0)),
    [fLogModule] int NULL DEFAULT ((0)),
    [fLogTitle] nvarchar(250) NULL,
    [fLogUser] nvarchar(50) NULL,
    [fLogTime] datetime NULL DEFAULT (getdate()),
    [fLogDetail] nvarchar(3000) NULL,
    CONSTRAINT [PK_MAX_Logs] PRIMARY KEY CLUSTERED ([fLogID] ASC)
)
GO
-- list control cache (DAListCache, tabListTableAdapter)
CREATE TABLE [dbo].[tabList] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [strName] nvarchar(20) NULL,
    [strValue] nvarchar(50) NULL,
    [strClass] nvarchar(20) NULL,
    [intType] int NULL DEFAULT ((0)),
    [sintState] smallint NULL DEFAULT ((0)),
    [intOperatorID] int NULL DEFAULT ((0)),
    [dteoperateTime] datetime NULL,
    CONSTRAINT [PK_tabList] PRIMARY KEY CLUSTERED ([intID] ASC)
)
GO
-- positions before version 126 (ArcDepartments_Drop moves them to Base_Department)
CREATE TABLE [dbo].[ArcDepartments] (
    [DeptID] nvarchar(20) NOT NULL,
    [DeptName] nvarchar(50) NULL,
    [ContactName] nvarchar(50) NULL,
    [Phone] nvarchar(50) NULL,
    [State] tinyint NULL DEFAULT ((0)),
    [Remark] nvarchar(100) NULL,
    [fRight] nvarchar(max) NULL,
    [Operatorid] nvarchar(20) NULL,
    [Operatetime] datetime NULL,
    CONSTRAINT [PK_ArcDepartments] PRIMARY KEY CLUSTERED ([DeptID] ASC)
)
GO
-- positions and their rights (Department)
CREATE TABLE [dbo].[Base_Department] (
    [fGID] uniqueidentifier NOT NULL,
    [fDeptName] nvarchar(50) NULL,
    [fContactName] nvarchar(50) NULL,
    [fPhone] nvarchar(50) NULL,
    [fState] int NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fRight] nvarchar(max) NULL,
    CONSTRAINT [PK_Base_Department] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- operators (MaxUser)
CREATE TABLE [dbo].[Base_Operators] (
    [fGID] uniqueidentifier NOT NULL,
    [OperatorID] nvarchar(50) NULL,
    [OperatorPWD] nvarchar(100) NULL,
    [fUserGroup] nvarchar(50) NULL,
    [fPhone] nvarchar(50) NULL,
    [Online] bit NULL DEFAULT ((0)),
    [fLoginCount] int NULL DEFAULT ((0)),
    [State] int NULL DEFAULT ((0)),
    [remark] nvarchar(250) NULL,
    [fLastUser] uniqueidentifier NULL,
    [fLastTime] datetime NULL,
    CONSTRAINT [PK_Base_Operators] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- password salt of an operator (MaxUserExtend)
CREATE TABLE [dbo].[Base_Operators_Extend] (
    [fGID] uniqueidentifier NOT NULL,
    [fSalt] nvarchar(12) NULL,
    CONSTRAINT [PK_Base_Operators_Extend] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[ArcCustomers] (
    [CustomerID] nvarchar(20) NOT NULL,
    [CustomerName] nvarchar(50) NULL,
    [CustomerShortName] nvarchar(50) NULL,
    [CustomerType] int NULL DEFAULT ((0)),
    [Password] nvarchar(50) NULL,
    [Address] nvarchar(50) NULL,
    [Telno] nvarchar(50) NULL,
    [Postcode] nvarchar(10) NULL,
    [Contactperson] nvarchar(50) NULL,
    [Email] nvarchar(50) NULL,
    [Bankname] nvarchar(50) NULL,
    [Bankaccount] nvarchar(50) NULL,
    [Businessregid] nvarchar(50) NULL,
    [Taxregid] nvarchar(50) NULL,
    [Taxid] nvarchar(50) NULL,
    [State] int NULL DEFAULT ((0)),
    [Remark] nvarchar(100) NULL,
    [Operatorid] nvarchar(50) NULL,
    [Operatetime] datetime NULL,
    CONSTRAINT [PK_ArcCustomers] PRIMARY KEY CLUSTERED ([CustomerID] ASC)
)
GO
CREATE TABLE [dbo].[ArcProviders] (
    [ProviderID] nvarchar(20) NOT NULL,
    [ProviderName] nvarchar(50) NULL,
    [Providershortname] nvarchar(20) NULL,
    [Password] nvarchar(10) NULL,
    [Address] nvarchar(50) NULL,
    [Telno] nvarchar(20) NULL,
    [Postcode] nvarchar(6) NULL,
    [Contactperson] nvarchar(20) NULL,
    [Email] nvarchar(50) NULL,
    [OtherContactMode] nvarchar(30) NULL,
    [Bankname] nvarchar(50) NULL,
    [Bankaccount] nvarchar(30) NULL,
    [Businessregid] nvarchar(30) NULL,
    [Taxregid] nvarchar(30) NULL,
    [Taxid] nvarchar(30) NULL,
    [State] tinyint NULL DEFAULT ((0)),
    [fRight] nvarchar(max) NULL,
    [fBeginTime] datetime NULL,
    [fEndTime] datetime NULL,
    [Remark] nvarchar(100) NULL,
    [Operatorid] nvarchar(20) NULL,
    [Operatetime] datetime NULL,
    CONSTRAINT [PK_ArcProviders] PRIMARY KEY CLUSTERED ([ProviderID] ASC)
)
GO
CREATE TABLE [dbo].[ArcGoodsInfos] (
    [GoodsID] nvarchar(50) NOT NULL,
    [GoodsType] int NULL DEFAULT ((0)),
    [GoodsSmallKind] nvarchar(20) NULL DEFAULT (N''),
    [GoodsStandard] nvarchar(20) NULL DEFAULT (N''),
    [GoodsDescibe] nvarchar(100) NULL DEFAULT (N''),
    [monCurrentDensity] money NULL DEFAULT ((0)),
    [monCurrentTemperature] money NULL DEFAULT ((0)),
    [Remark] nvarchar(100) NULL DEFAULT (N''),
    [State] int NULL DEFAULT ((1)),
    [OperatorID] nvarchar(50) NULL,
    [OperateTime] datetime NULL,
    [fTR] float NULL DEFAULT ((0.0036)),
    [fProductIndex] int NULL DEFAULT ((1)),
    [fLiqVolRatio] real NULL DEFAULT ((0)),
    [fShowColor] nvarchar(max) NULL DEFAULT (N'FF00FF00'),
    [fUseMolCalcVapour] bit NULL DEFAULT ((0)),
    [fMol] float NULL DEFAULT ((0)),
    [fCalcPressTOVByRefDensity] bit NULL DEFAULT ((0)),
    [fProductGID] uniqueidentifier NULL,
    CONSTRAINT [PK_ArcGoodsInfos] PRIMARY KEY CLUSTERED ([GoodsID] ASC)
)
GO
CREATE TABLE [dbo].[ArcCars] (
    [CarID] nvarchar(20) NOT NULL,
    [trademark] nvarchar(50) NULL,
    [ContactPerson] nvarchar(20) NULL,
    [Inc] nvarchar(50) NULL,
    [Phone] nvarchar(20) NULL,
    [GoodsID] nvarchar(20) NULL,
    [MaxNum] real NULL DEFAULT ((0)),
    [Remark] nvarchar(100) NULL,
    [State] tinyint NULL DEFAULT ((0)),
    [Operatorid] nvarchar(20) NULL,
    [Operatetime] datetime NULL,
    CONSTRAINT [PK_ArcCars] PRIMARY KEY CLUSTERED ([CarID] ASC)
)
GO
CREATE TABLE [dbo].[ArcTrain] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [trainCode] nvarchar(20) NOT NULL,
    [factory] nvarchar(50) NULL,
    [createTime] datetime NULL,
    [weightSelf] money NULL DEFAULT ((0)),
    [weightCarry] money NULL DEFAULT ((0)),
    [dteRepair1] datetime NULL,
    [owner] nvarchar(50) NULL,
    [ContactPerson] nvarchar(20) NULL,
    [strRemark] nvarchar(100) NULL,
    [State] smallint NULL DEFAULT ((0)),
    [userCode] nvarchar(20) NULL,
    [updateTime] datetime NULL,
    [updateStamp] rowversion NOT NULL,
    CONSTRAINT [PK_ArcTrain] PRIMARY KEY CLUSTERED ([trainCode] ASC)
)
GO
CREATE TABLE [dbo].[ArcShips] (
    [ShipID] nvarchar(20) NOT NULL,
    [AllTonnage] real NULL DEFAULT ((0)),
    [GoodsTonnage] real NULL DEFAULT ((0)),
    [Tonnage] real NULL DEFAULT ((0)),
    [FldType] nvarchar(10) NULL,
    [FldLength] real NULL DEFAULT ((0)),
    [FldWidth] real NULL DEFAULT ((0)),
    [WaterHeight] real NULL DEFAULT ((0)),
    [PaiLian] nvarchar(20) NULL,
    [Speed] real NULL DEFAULT ((0)),
    [Timeslice] real NULL DEFAULT ((0)),
    [Captain] nvarchar(20) NULL,
    [CaptainMT] nvarchar(20) NULL,
    [Boss] nvarchar(50) NULL,
    [BossName] nvarchar(20) NULL,
    [BossPhone] nvarchar(20) NULL,
    [BossMT] nvarchar(20) NULL,
    [FldClass] nvarchar(max) NULL,
    [Remark] nvarchar(100) NULL,
    [Operatorid] nvarchar(20) NULL,
    [Operatetime] datetime NULL,
    [State] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_ArcShips] PRIMARY KEY CLUSTERED ([ShipID] ASC)
)
GO
CREATE TABLE [dbo].[ArcEmployees] (
    [EmployeeName] nvarchar(20) NULL,
    [Sex] bit NULL DEFAULT ((0)),
    [Birthday] datetime NULL,
    [HomeAddress] nvarchar(50) NULL,
    [ContactAddress] nvarchar(50) NULL,
    [Telno] nvarchar(50) NULL,
    [Postcode] nvarchar(10) NULL,
    [Email] nvarchar(50) NULL,
    [IdcardNO] nvarchar(18) NULL,
    [ComeinTime] datetime NULL,
    [DeptID] nvarchar(20) NULL,
    [Duty] nvarchar(50) NULL,
    [EduLevel] nvarchar(50) NULL,
    [Remark] nvarchar(100) NULL,
    [OperatorID] nvarchar(50) NULL,
    [OperateTime] datetime NULL,
    [fUserGID] uniqueidentifier NOT NULL,
    CONSTRAINT [PK_ArcEmployees] PRIMARY KEY CLUSTERED ([fUserGID] ASC)
)
GO
CREATE TABLE [dbo].[ArcWarehouses] (
    [WarehouseID] nvarchar(20) NOT NULL,
    [WarehouseName] nvarchar(50) NOT NULL,
    [Address] varchar(100) NULL,
    [Telno] varchar(20) NULL,
    [Faxnumber] varchar(20) NULL,
    [Managerid] varchar(20) NULL,
    [Remark] varchar(100) NULL,
    [State] tinyint NULL DEFAULT ((0)),
    [Operatorid] varchar(20) NULL,
    [Operatetime] datetime NULL,
    CONSTRAINT [PK_ArcWarehouses] PRIMARY KEY CLUSTERED ([WarehouseID] ASC)
)
GO
CREATE TABLE [dbo].[ArcSlots] (
    [SlotID] nvarchar(20) NULL,
    [goodsID] nvarchar(20) NULL,
    [bayNo] nvarchar(10) NULL,
    [Remark] nvarchar(100) NULL,
    [TankID] nchar(20) NULL,
    [OperateTime] datetime NULL,
    [OperatorID] nvarchar(20) NULL,
    [instrumentAddress] int NOT NULL DEFAULT ((0)),
    [updateStamp] rowversion NOT NULL,
    [armIndex] int NOT NULL DEFAULT ((0)),
    CONSTRAINT [PK_ArcSlots] PRIMARY KEY CLUSTERED ([instrumentAddress] ASC, [armIndex] ASC)
)
GO
CREATE TABLE [dbo].[InstrumentConfigure] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [intAddress] int NOT NULL DEFAULT ((0)),
    [intArmnumber] int NULL DEFAULT ((0)),
    [intInstrumentFirstArm] int NULL DEFAULT ((0)),
    [slotCode] nvarchar(10) NULL,
    [chrBayNo] nvarchar(10) NULL,
    [intUnit] int NULL DEFAULT ((0)),
    [intState] int NULL DEFAULT ((0)),
    [operatorCode] nvarchar(20) NULL,
    [updateTime] datetime NULL,
    [updateStamp] rowversion NOT NULL,
    [comPort] nvarchar(10) NULL,
    CONSTRAINT [PK_InstrumentConfigure] PRIMARY KEY CLUSTERED ([intAddress] ASC)
)
GO
CREATE TABLE [dbo].[ReceiveForm] (
    [theID] int IDENTITY(1,1) NOT NULL,
    [ReceiveFormSN] nvarchar(11) NOT NULL,
    [GoodsID] nvarchar(20) NULL,
    [WarehouseID] nvarchar(20) NULL,
    [ProviderID] nvarchar(20) NULL,
    [SendNum] float NULL DEFAULT ((0)),
    [LeaveNum] float NULL DEFAULT ((0)),
    [ArriveNum] float NULL DEFAULT ((0)),
    [RealNum] float NULL DEFAULT ((0)),
    [BookNum] float NULL DEFAULT ((0)),
    [forecastInTime] datetime NULL,
    [realInTime] datetime NULL,
    [nvchrPlanNo] nvarchar(50) NULL,
    [transportmode] bit NULL DEFAULT ((0)),
    [ShipID] nvarchar(50) NULL,
    [Place] nvarchar(100) NULL,
    [ApplierID] nvarchar(50) NULL,
    [Remark] nvarchar(200) NULL,
    [State] int NULL DEFAULT ((0)),
    [OperatorID] nvarchar(20) NULL,
    [OperateTime] datetime NULL,
    CONSTRAINT [PK_ReceiveForm] PRIMARY KEY CLUSTERED ([ReceiveFormSN] ASC)
)
GO
CREATE TABLE [dbo].[ReceiveFormTankSetup] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [receiveFormID] int NOT NULL DEFAULT ((0)),
    [tankCode] nvarchar(20) NOT NULL,
    [realAmount] float NULL DEFAULT ((0)),
    [balanceAmount] float NULL DEFAULT ((0)),
    [createUser] nvarchar(20) NULL,
    [createTime] datetime NULL,
    CONSTRAINT [PK_ReceiveFormTankSetup] PRIMARY KEY CLUSTERED ([intID] ASC)
)
GO
CREATE TABLE [dbo].[SendCarForm] (
    [SendCarID] int IDENTITY(1,1) NOT NULL,
    [SendCarID1] int NULL DEFAULT ((0)),
    [SendCarID2] int NULL DEFAULT ((0)),
    [SerialNo] nvarchar(11) NULL,
    [No1] nvarchar(20) NULL,
    [No2] nvarchar(20) NULL,
    [ProviderID] nvarchar(20) NULL,
    [GoodsID] nvarchar(20) NULL,
    [CustomerID] nvarchar(20) NULL,
    [BeginDate] datetime NULL,
    [EndDate] datetime NULL,
    [PlanAmount] money NULL DEFAULT ((0)),
    [CurrentAmount] money NULL DEFAULT ((0)),
    [SendAmount] money NULL DEFAULT ((0)),
    [monMergeOut] money NULL DEFAULT ((0)),
    [monMergeIn] money NULL DEFAULT ((0)),
    [SendDataType] int NULL DEFAULT ((0)),
    [PlanType] nvarchar(50) NULL,
    [Remark] nvarchar(250) NULL,
    [nvarCreateCode] nvarchar(20) NULL,
    [dtCreateTime] datetime NULL,
    [State] int NULL DEFAULT ((0)),
    [OperatorID] nvarchar(20) NULL,
    [OperateTime] datetime NULL,
    CONSTRAINT [PK_SendCarForm] PRIMARY KEY CLUSTERED ([SendCarID] ASC)
)
GO
CREATE TABLE [dbo].[SendMainTicket] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [serialNo] nvarchar(11) NOT NULL,
    [checkCode] nvarchar(6) NULL,
    [equipmentAddress] int NULL DEFAULT ((0)),
    [transactionNumber] int NULL DEFAULT ((0)),
    [unitType] int NULL DEFAULT ((0)),
    [blnPrinted] bit NULL DEFAULT ((0)),
    [blnStock] bit NULL DEFAULT ((0)),
    [shipped] bit NULL DEFAULT ((0)),
    [errIndex] int NULL DEFAULT ((0)),
    [remark] nvarchar(250) NULL,
    [State] int NULL DEFAULT ((0)),
    [nvarMaker] nvarchar(20) NULL,
    [dtMake] datetime NULL,
    [updateUser] nvarchar(20) NULL,
    [updateTime] datetime NULL,
    [beginValidDate] datetime NULL,
    [endValidDate] datetime NULL,
    [updateStamp] rowversion NOT NULL,
    [conveyanceType] int NULL DEFAULT ((0)),
    [conveyanceCode] nvarchar(20) NULL,
    [conveyanceDriver] nvarchar(20) NULL,
    [errInfo] nvarchar(100) NULL,
    [operatorUser] nvarchar(20) NULL,
    [bayCode] nvarchar(50) NULL,
    CONSTRAINT [PK_SendMainTicket] PRIMARY KEY CLUSTERED ([serialNo] ASC)
)
GO
CREATE TABLE [dbo].[SendSubTicket] (
    [intID] int IDENTITY(1,1) NOT NULL,
    [mainID] int NULL DEFAULT ((0)),
    [planID] int NULL DEFAULT ((0)),
    [bill_of_ladingCode] nvarchar(50) NULL,
    [goodsCode] nvarchar(20) NULL,
    [shipperCode] nvarchar(20) NULL,
    [customerCode] nvarchar(20) NULL,
    [cabinIndex] int NULL DEFAULT ((0)),
    [cabinCode] nvarchar(20) NULL,
    [tankCode] nvarchar(20) NULL,
    [instrumentAddress] int NULL DEFAULT ((0)),
    [armIndex] int NULL DEFAULT ((0)),
    [slotID] nvarchar(20) NULL,
    [cabinMaxAmount] money NULL DEFAULT ((0)),
    [surplusAmount] money NULL DEFAULT ((0)),
    [presetAmount] money NULL DEFAULT ((0)),
    [realAmount] money NULL DEFAULT ((0)),
    [entryNumber] int NULL DEFAULT ((0)),
    [grossAmount] money NULL DEFAULT ((0)),
    [netAmount] money NULL DEFAULT ((0)),
    [accumGrossBeforeAmount] money NULL DEFAULT ((0)),
    [accumGrossAfterAmount] money NULL DEFAULT ((0)),
    [accumNetBeforeAmount] money NULL DEFAULT ((0)),
    [accumNetAfterAmount] money NULL DEFAULT ((0)),
    [additiveAmount1] money NULL DEFAULT ((0)),
    [additiveAmount2] money NULL DEFAULT ((0)),
    [additiveAmount3] money NULL DEFAULT ((0)),
    [additiveAmount4] money NULL DEFAULT ((0)),
    [errIndex] int NULL DEFAULT ((0)),
    [errInfo] nvarchar(100) NULL,
    [temperature] real NULL DEFAULT ((0)),
    [lastTemperature] real NULL DEFAULT ((0)),
    [density] real NULL DEFAULT ((0)),
    [remark] nvarchar(250) NULL,
    [shipped] bit NULL DEFAULT ((0)),
    [intState] int NULL DEFAULT ((0)),
    [beginFillTime] datetime NULL,
    [endFillTime] datetime NULL,
    [updateStamp] rowversion NOT NULL,
    CONSTRAINT [PK_SendSubTicket] PRIMARY KEY CLUSTERED ([intID] ASC)
)
GO
CREATE TABLE [dbo].[TranDisableCarryNo] (
    [myID] int IDENTITY(1,1) NOT NULL,
    [customerCode] nvarchar(20) NULL,
    [carryCode] nvarchar(20) NULL,
    [myRemark] nvarchar(250) NULL,
    [myStatus] int NULL DEFAULT ((0)),
    [maker] nvarchar(20) NULL,
    [makeDT] datetime NULL,
    [updateStamp] rowversion NOT NULL,
    CONSTRAINT [PK_TranDisableCarryNo] PRIMARY KEY CLUSTERED ([myID] ASC)
)
GO
-- timers (DSTimer, DalnoLix.Entity ETUserTimer)
CREATE TABLE [dbo].[Config_Timer] (
    [fGID] uniqueidentifier NOT NULL,
    [fObjGID] uniqueidentifier NULL,
    [fModule] int NULL DEFAULT ((0)),
    [fTimerType] int NULL DEFAULT ((0)),
    [fCaption] nvarchar(50) NULL,
    [fRemark] nvarchar(50) NULL,
    [fTimer] nvarchar(50) NULL,
    [fCreator] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    [fUpdator] nvarchar(50) NULL,
    [fUpdateTime] datetime NULL,
    [fStamp] rowversion NOT NULL,
    [fStatus] int NULL DEFAULT ((0)),
    [fOne] bit NULL DEFAULT ((0)),
    [fOneTime] datetime NULL,
    [fLastTime] datetime NULL,
    [fCustomData] nvarchar(50) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL,
    CONSTRAINT [PK_Config_Timer] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- communication channels (Config_Communication)
CREATE TABLE [dbo].[Config_Communication] (
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fModule] int NULL DEFAULT ((0)),
    [fName] nvarchar(50) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fRemark] nvarchar(250) NULL,
    [fLastUser] nvarchar(50) NULL,
    [fLastTime] datetime NULL,
    [fCalcByCIU] bit NULL DEFAULT ((0)),
    [fSlaveMode] bit NULL DEFAULT ((0)),
    [fSkipBX] bit NULL DEFAULT ((0)),
    [fMediaType] int NULL DEFAULT ((0)),
    [fContextGID] uniqueidentifier NULL,
    CONSTRAINT [PK_Config_Communication] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[Config_SerialPort] (
    [fGID] uniqueidentifier NOT NULL,
    [fReceiveDelay] int NULL DEFAULT ((0)),
    [fCommGID] uniqueidentifier NULL,
    [fRemark] nvarchar(150) NULL,
    [fLastUser] nvarchar(50) NULL,
    [fLastTime] datetime NULL,
    [fModule] int NULL DEFAULT ((0)),
    [fProtocolType] int NULL DEFAULT ((0)),
    [fPatrolInterval] int NULL DEFAULT ((0)),
    [fIsAssistant] bit NULL DEFAULT ((0)),
    [fAssistGID] uniqueidentifier NULL,
    [fSerialPort] nvarchar(10) NULL,
    [baudRate] int NULL DEFAULT ((0)),
    [parity] int NULL DEFAULT ((0)),
    [dataBits] int NULL DEFAULT ((0)),
    [stopBits] int NULL DEFAULT ((0)),
    [flowCtrl] int NULL DEFAULT ((0)),
    [maxWaitCount] int NULL DEFAULT ((0)),
    [fViaCIU] bit NULL DEFAULT ((0)),
    [fCIUAddress] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_Config_SerialPort] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[Config_TCPIPPort] (
    [fGID] uniqueidentifier NOT NULL,
    [fReceiveDelay] int NULL DEFAULT ((0)),
    [fCommGID] uniqueidentifier NULL,
    [fRemark] nvarchar(150) NULL,
    [fLastUser] nvarchar(50) NULL,
    [fLastTime] datetime NULL,
    [fModule] int NULL DEFAULT ((0)),
    [fProtocolType] int NULL DEFAULT ((0)),
    [fPatrolInterval] int NULL DEFAULT ((0)),
    [fIsAssistant] bit NULL DEFAULT ((0)),
    [fAssistGID] uniqueidentifier NULL,
    [fLocalIP] nvarchar(50) NULL,
    [fLocalPort] int NULL DEFAULT ((0)),
    [fLocalRndPort] bit NULL DEFAULT ((0)),
    [fRemoteIP] nvarchar(50) NULL,
    [fRemoteDefaultPort] bit NULL DEFAULT ((0)),
    [fRemotePort] int NULL DEFAULT ((0)),
    [fDelayMS] int NULL DEFAULT ((0)),
    [fName] nvarchar(50) NULL,
    CONSTRAINT [PK_Config_TCPIPPort] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- tanks (Config_Tank)
CREATE TABLE [dbo].[Base_Tank] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fTankName] nvarchar(50) NULL,
    [fTankIndex] int NULL DEFAULT ((0)),
    [fTankType] int NULL DEFAULT ((0)),
    [fWarehouse] nvarchar(255) NULL,
    [fGroup] nvarchar(255) NULL,
    [fMaterial] nvarchar(255) NULL,
    [fVolume] decimal(18,6) NULL DEFAULT ((0)),
    [fMaxSafeVolume] decimal(18,6) NULL DEFAULT ((0)),
    [fMinSafeVolume] decimal(18,6) NULL DEFAULT ((0)),
    [fStatus] int NULL DEFAULT ((0)),
    [fTankShowName] nvarchar(50) NULL,
    [fRefTemperature] decimal(18,6) NULL DEFAULT ((0)),
    [fHaveWater] bit NULL DEFAULT ((0)),
    [fWaterAbove] bit NULL DEFAULT ((0)),
    [fCalcVapour] bit NULL DEFAULT ((0)),
    [fCalTankShell] bit NULL DEFAULT ((0)),
    [fGuanBiTemperatureRevise] float NULL DEFAULT ((0)),
    [fHeatExpansionCoefficient] float NULL DEFAULT ((0)),
    [fImpurityRate] float NULL DEFAULT ((0)),
    [fComputerWithTable] bit NULL DEFAULT ((0)),
    [fHeight] decimal(18,6) NULL DEFAULT ((0)),
    [fMaxSafeHeight] decimal(18,6) NULL DEFAULT ((0)),
    [fMinSafeHeight] decimal(18,6) NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fCreator] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    [fUpdator] nvarchar(50) NULL,
    [fUpdateTime] datetime NULL,
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fProductName] nvarchar(50) NULL,
    CONSTRAINT [PK_Base_Tank] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- strapping table
CREATE TABLE [dbo].[Base_Tank_H] (
    [fVolume] decimal(18,6) NULL DEFAULT ((0)),
    [fHeight] decimal(18,6) NOT NULL DEFAULT ((0)),
    [fTankGID] uniqueidentifier NOT NULL,
    CONSTRAINT [PK_Base_Tank_H] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fHeight] ASC)
)
GO
-- pressure strapping table
CREATE TABLE [dbo].[Base_Tank_P] (
    [fVolume] decimal(18,6) NULL DEFAULT ((0)),
    [fHeight] decimal(18,6) NOT NULL DEFAULT ((0)),
    [fTankGID] uniqueidentifier NOT NULL,
    CONSTRAINT [PK_Base_Tank_P] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fHeight] ASC)
)
GO
CREATE TABLE [dbo].[Base_Tank_Group] (
    [fGID] uniqueidentifier NOT NULL,
    [fGroupIndex] int NULL DEFAULT ((0)),
    [fGroupName] nvarchar(50) NULL,
    [fCreator] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    [fUpdator] nvarchar(50) NULL,
    [fUpdateTime] datetime NULL,
    [fStamp] rowversion NOT NULL,
    CONSTRAINT [PK_Base_Tank_Group] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[Relation_Tank_Group] (
    [fTankGID] uniqueidentifier NOT NULL,
    [fGroupGID] uniqueidentifier NOT NULL,
    [fCreator] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    CONSTRAINT [PK_Relation_Tank_Group] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fGroupGID] ASC)
)
GO
-- gauges (TM_Gauge_Config)
CREATE TABLE [dbo].[TM_Gauge_Config] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fMeterAddress] int NULL DEFAULT ((0)),
    [fTankGID] uniqueidentifier NULL,
    [fCommGID] uniqueidentifier NULL,
    [fGaugeType] int NULL DEFAULT ((0)),
    [fCycleCommand] nvarchar(50) NULL,
    [fState] int NULL DEFAULT ((0)),
    [fGaugeName] nvarchar(50) NULL,
    [fRemark] nvarchar(200) NULL,
    [fLastUser] nvarchar(50) NULL,
    [fLastTime] datetime NULL,
    CONSTRAINT [PK_TM_Gauge_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_Gauge_MultiTemperature] (
    [fGaugeGID] uniqueidentifier NOT NULL,
    [fIndex] int NOT NULL DEFAULT ((0)),
    [mInstallHeight] decimal(18,6) NULL DEFAULT ((0)),
    [mValue] decimal(18,6) NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Gauge_MultiTemperature] PRIMARY KEY CLUSTERED ([fGaugeGID] ASC, [fIndex] ASC)
)
GO
CREATE TABLE [dbo].[TM_Gauge_ServoMultiDensity] (
    [fGaugeGID] uniqueidentifier NOT NULL,
    [fIndex] int NOT NULL DEFAULT ((0)),
    [mMeterHeight] decimal(18,6) NULL DEFAULT ((0)),
    [mDensityValue] decimal(18,6) NULL DEFAULT ((0)),
    [mDensityValueStatus] nvarchar(500) NULL,
    [mMeterHeightStatus1] int NULL DEFAULT ((0)),
    [mMeterHeightStatus2] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Gauge_ServoMultiDensity] PRIMARY KEY CLUSTERED ([fGaugeGID] ASC, [fIndex] ASC)
)
GO
CREATE TABLE [dbo].[TM_ModbusRequest_Config] (
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fObjectGID] uniqueidentifier NULL,
    [fDataField] nvarchar(100) NULL,
    [fExecuteCommand] nvarchar(100) NULL,
    [fExtendGID] uniqueidentifier NULL,
    [fFunctionCode] int NULL DEFAULT ((0)),
    [fValueAddress] int NULL DEFAULT ((0)),
    [fOffset] int NULL DEFAULT ((0)),
    [fDataType] int NULL DEFAULT ((0)),
    [fPrecision] decimal(18,6) NULL DEFAULT ((0)),
    [fUnitAdjust] float NULL DEFAULT ((0)),
    [fPriority] int NULL DEFAULT ((0)),
    [fRemark] nvarchar(100) NULL,
    [fLaster] nvarchar(50) NULL,
    [fLasteTime] datetime NULL,
    [fRepeat] bit NULL DEFAULT ((0)),
    [fRepeatIncrement] int NULL DEFAULT ((0)),
    [fRepeatNumber] int NULL DEFAULT ((0)),
    [fMin] decimal(18,6) NULL,
    [fMax] decimal(18,6) NULL,
    CONSTRAINT [PK_TM_ModbusRequest_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_ModbusRequest_Config_Default] (
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fObjectGID] uniqueidentifier NULL,
    [fDataField] nvarchar(100) NULL,
    [fExecuteCommand] nvarchar(100) NULL,
    [fExtendGID] uniqueidentifier NULL,
    [fFunctionCode] int NULL DEFAULT ((0)),
    [fValueAddress] int NULL DEFAULT ((0)),
    [fOffset] int NULL DEFAULT ((0)),
    [fDataType] int NULL DEFAULT ((0)),
    [fPrecision] decimal(18,6) NULL DEFAULT ((0)),
    [fUnitAdjust] float NULL DEFAULT ((0)),
    [fPriority] int NULL DEFAULT ((0)),
    [fRemark] nvarchar(100) NULL,
    [fLaster] nvarchar(50) NULL,
    [fLasteTime] datetime NULL,
    [fRepeat] bit NULL DEFAULT ((0)),
    [fRepeatIncrement] int NULL DEFAULT ((0)),
    [fRepeatNumber] int NULL DEFAULT ((0)),
    [fMin] decimal(18,6) NULL,
    [fMax] decimal(18,6) NULL,
    [mDefaultType] nvarchar(100) NULL,
    [mGaugeType] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_ModbusRequest_Config_Default] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- alarm limits (Base_Alarm)
CREATE TABLE [dbo].[Alarm_Config] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fObjGID] uniqueidentifier NULL,
    [fAlertEntity] nvarchar(50) NULL,
    [fAlertType] int NULL DEFAULT ((0)),
    [fAlertSubject] nvarchar(100) NULL,
    [fAlertContent] nvarchar(250) NULL,
    [fAlertValue] float NULL DEFAULT ((0)),
    [fAlertValueWave] float NULL DEFAULT ((0)),
    [fAlertRepeat] bit NULL DEFAULT ((0)),
    [fAlertUser] nvarchar(50) NULL,
    [fSoundFile] nvarchar(200) NULL,
    [fSoundPlayRepeat] int NULL DEFAULT ((0)),
    [fAutoEnd] bit NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fCreator] nvarchar(50) NULL,
    [fCreatTime] datetime NULL,
    [fUpdator] nvarchar(50) NULL,
    [fUpdateTime] datetime NULL,
    [fEnabled] bit NULL DEFAULT ((0)),
    CONSTRAINT [PK_Alarm_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- alarms (DataAlarm)
CREATE TABLE [dbo].[Alarm_Data] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fAlertSource] int NULL DEFAULT ((0)),
    [fClassGID] uniqueidentifier NULL,
    [fObjectName] nvarchar(50) NULL,
    [fObjGID] uniqueidentifier NULL,
    [fAlertEntity] nvarchar(50) NULL,
    [fAlertType] int NULL DEFAULT ((0)),
    [fAlertSubject] nvarchar(100) NULL,
    [fAlertContent] nvarchar(250) NULL,
    [fAlertValue] nvarchar(50) NULL,
    [fAlertTime] datetime NULL,
    [fAlertUpdateTime] datetime NULL,
    [fCurrentUser] nvarchar(50) NULL,
    [fReplyUser] nvarchar(50) NULL,
    [fReplyContent] nvarchar(250) NULL,
    [fStatus] int NULL DEFAULT ((0)),
    [freplyTime] datetime NULL,
    CONSTRAINT [PK_Alarm_Data] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[Config_AlertFilter] (
    [fObject] uniqueidentifier NOT NULL,
    [fAlertItem] uniqueidentifier NOT NULL,
    [fType] int NULL DEFAULT ((0)),
    [fCreateTime] datetime NULL,
    [fCreator] uniqueidentifier NULL,
    CONSTRAINT [PK_Config_AlertFilter] PRIMARY KEY CLUSTERED ([fObject] ASC, [fAlertItem] ASC)
)
GO
-- tank snapshots (TankSnapeData); tasks point at them by fBeginSubGID/fEndSubGID
CREATE TABLE [dbo].[TM_Tank_Data_Snape2] (
    [fSnapeGID] uniqueidentifier NOT NULL,
    [fManualEntry] bit NULL DEFAULT ((0)),
    [fMainGID] uniqueidentifier NULL,
    [fTankGID] uniqueidentifier NULL,
    [fTankName] nvarchar(50) NULL,
    [fGroup] nvarchar(255) NULL,
    [fProductName] nvarchar(50) NULL,
    [fSaveTime] datetime NULL,
    [fSaveType] int NULL DEFAULT ((0)),
    [fAppGID] uniqueidentifier NULL,
    [fRunState] int NULL DEFAULT ((0)),
    [fLevel] decimal(18,6) NULL,
    [fDobberLevel] decimal(18,6) NULL,
    [fWaterLevel] decimal(18,6) NULL,
    [fMoistrue] decimal(18,6) NULL,
    [fTemperature] decimal(18,6) NULL,
    [fTambient] decimal(18,6) NULL,
    [fTrefShell] decimal(18,6) NULL,
    [fVapourTemp] decimal(18,6) NULL,
    [fObsTemperature] decimal(18,6) NULL,
    [fTref] decimal(18,6) NULL,
    [fP1] decimal(18,6) NULL,
    [fP2] decimal(18,6) NULL,
    [fP3] decimal(18,6) NULL,
    [fVapourPres] decimal(18,6) NULL,
    [fVCF] decimal(18,6) NULL,
    [fDCF] decimal(18,6) NULL,
    [fTC] decimal(18,6) NULL,
    [fHIMSDensity] decimal(18,6) NULL,
    [fServoDensity] decimal(18,6) NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fObsDensity] decimal(18,6) NULL,
    [fRefDensity] decimal(18,6) NULL,
    [fCTSh] decimal(18,6) NULL,
    [fAvaiableRoom] decimal(18,6) NULL,
    [fAllEmptyRoom] decimal(18,6) NULL,
    [fAvaiableProduct] decimal(18,6) NULL,
    [fGTOV] decimal(18,6) NULL,
    [fTOV] decimal(18,6) NULL,
    [fGOV] decimal(18,6) NULL,
    [fGSV] decimal(18,6) NULL,
    [fNSV] decimal(18,6) NULL,
    [fVapourToLiquidVolume] decimal(18,6) NULL,
    [fTGSV] decimal(18,6) NULL,
    [fWaterVolume] decimal(18,6) NULL,
    [fHYCorrectionVol] decimal(18,6) NULL,
    [fGrossWeight] decimal(18,6) NULL,
    [fWeightInAir] decimal(18,6) NULL,
    [fMandatoryWeight] decimal(18,6) NULL,
    [fWeightCorrection] decimal(18,6) NULL,
    [fTotalWeight] decimal(18,6) NULL,
    [fVapourMassInAir] decimal(18,6) NULL,
    [fVapourMass] decimal(18,6) NULL,
    [fFloatTrayVolume] decimal(18,6) NULL,
    [fFloatTrayWeight] decimal(18,6) NULL,
    [fVolumeFlow] decimal(18,6) NULL,
    [fLevelFlow] decimal(18,6) NULL,
    [fWeightFlow] decimal(18,6) NULL,
    [fTimeToFillEmpty] decimal(18,6) NULL,
    [fP7] decimal(18,6) NULL,
    [fCE] decimal(18,6) NULL,
    [fMY] decimal(18,6) NULL,
    [fMassCorrectionStatus] nvarchar(500) NULL,
    [fCTShStatus] nvarchar(500) NULL,
    [fVCFStatus] nvarchar(500) NULL,
    [fDCFStatus] nvarchar(500) NULL,
    [fFloatTrayVolumeStatus] nvarchar(500) NULL,
    [fFloatTrayMassStatus] nvarchar(500) NULL,
    [fGaugeStatus] nvarchar(500) NULL,
    [fLevelStatus] nvarchar(500) NULL,
    [fWaterStatus] nvarchar(500) NULL,
    [fMoistrueStatus] nvarchar(500) NULL,
    [fWaterVolumeStatus] nvarchar(500) NULL,
    [fTemperatureStatus] nvarchar(500) NULL,
    [fVapourTempStatus] nvarchar(500) NULL,
    [fVapourMassInAirStatus] nvarchar(500) NULL,
    [fVapourMassStatus] nvarchar(500) NULL,
    [fMeasureDensityStatus] nvarchar(500) NULL,
    [fObsDensityStatus] nvarchar(500) NULL,
    [fRefDensityStatus] nvarchar(500) NULL,
    [fTOVStatus] nvarchar(500) NULL,
    [fGOVStatus] nvarchar(500) NULL,
    [fGTOVStatus] nvarchar(500) NULL,
    [fGSVStatus] nvarchar(500) NULL,
    [fNSVStatus] nvarchar(500) NULL,
    [fTGSVStatus] nvarchar(500) NULL,
    [fWeightInAirStatus] nvarchar(500) NULL,
    [fTotalWeightStatus] nvarchar(500) NULL,
    [fP1Status] nvarchar(500) NULL,
    [fP2Status] nvarchar(500) NULL,
    [fVapourPresStatus] nvarchar(500) NULL,
    [fVapourToLiquidVolumnStatus] nvarchar(500) NULL,
    [fHYCorrectionVolStatus] nvarchar(500) NULL,
    [fAvaiableProductStatus] nvarchar(500) NULL,
    [fAvaiableRoomStatus] nvarchar(500) NULL,
    [fTambientTempStatus] nvarchar(500) NULL,
    [fVolumeFlowStatus] nvarchar(500) NULL,
    [fLevelFlowStatus] nvarchar(500) NULL,
    [fWeightFlowStatus] nvarchar(500) NULL,
    [fDobberStatus] nvarchar(500) NULL,
    [fObsTemperatureStatus] nvarchar(500) NULL,
    [fTrefShellStatus] nvarchar(500) NULL,
    [fHIMSDensityStatus] nvarchar(500) NULL,
    [fServoDensityStatus] nvarchar(500) NULL,
    [fTCStatus] nvarchar(500) NULL,
    [fTimeToFillEmptyStatus] nvarchar(500) NULL,
    [fTrefStatus] nvarchar(500) NULL,
    [fP7Status] nvarchar(500) NULL,
    [fCEStatus] nvarchar(500) NULL,
    [fMYStatus] nvarchar(500) NULL,
    [fDCFTime] datetime NULL,
    [fVCFTime] datetime NULL,
    [fWaterLevelTime] datetime NULL,
    [fHIMSDensityTime] datetime NULL,
    [fMeasureDensityTime] datetime NULL,
    [fRefDensityTime] datetime NULL,
    [fP1Time] datetime NULL,
    [fP2Time] datetime NULL,
    [fP3Time] datetime NULL,
    [fObsTemperatureTime] datetime NULL,
    [fTrefShellTime] datetime NULL,
    [fTemperatureTime] datetime NULL,
    [fTambientTime] datetime NULL,
    [fVapourTempTime] datetime NULL,
    [fLevelTime] datetime NULL,
    [fServoMeasureTime] datetime NULL,
    [fObsDensityTime] datetime NULL,
    [fUserData1] nvarchar(250) NULL,
    [fUserData2] nvarchar(250) NULL,
    [fUserData3] nvarchar(250) NULL,
    [fInnerExtendObjectType] nvarchar(100) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL,
    CONSTRAINT [PK_TM_Tank_Data_Snape2] PRIMARY KEY CLUSTERED ([fSnapeGID] ASC)
)
GO
-- daily statistics of the tank history (TankDataValue)
CREATE TABLE [dbo].[TM_Tank_Data_DayCollect] (
    [fTankGID] uniqueidentifier NOT NULL,
    [fTankName] nvarchar(50) NULL,
    [fGroup] nvarchar(255) NULL,
    [fProductName] nvarchar(50) NULL,
    [fLevel] decimal(18,6) NULL,
    [fWaterLevel] decimal(18,6) NULL,
    [fMoistrue] decimal(18,6) NULL,
    [fTemperature] decimal(18,6) NULL,
    [fTambient] decimal(18,6) NULL,
    [fTrefShell] decimal(18,6) NULL,
    [fVapourTemp] decimal(18,6) NULL,
    [fObsTemperature] decimal(18,6) NULL,
    [fTref] decimal(18,6) NULL,
    [fP1] decimal(18,6) NULL,
    [fP2] decimal(18,6) NULL,
    [fVapourPres] decimal(18,6) NULL,
    [fVCF] decimal(18,6) NULL,
    [fDCF] decimal(18,6) NULL,
    [fTC] decimal(18,6) NULL,
    [fHIMSDensity] decimal(18,6) NULL,
    [fServoDensity] decimal(18,6) NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fObsDensity] decimal(18,6) NULL,
    [fRefDensity] decimal(18,6) NULL,
    [fCTSh] decimal(18,6) NULL,
    [fAvaiableRoom] decimal(18,6) NULL,
    [fAllEmptyRoom] decimal(18,6) NULL,
    [fAvaiableProduct] decimal(18,6) NULL,
    [fGTOV] decimal(18,6) NULL,
    [fTOV] decimal(18,6) NULL,
    [fGOV] decimal(18,6) NULL,
    [fGSV] decimal(18,6) NULL,
    [fNSV] decimal(18,6) NULL,
    [fVapourToLiquidVolume] decimal(18,6) NULL,
    [fTGSV] decimal(18,6) NULL,
    [fWaterVolume] decimal(18,6) NULL,
    [fHYCorrectionVol] decimal(18,6) NULL,
    [fGrossWeight] decimal(18,6) NULL,
    [fWeightInAir] decimal(18,6) NULL,
    [fMandatoryWeight] decimal(18,6) NULL,
    [fWeightCorrection] decimal(18,6) NULL,
    [fTotalWeight] decimal(18,6) NULL,
    [fVapourMassInAir] decimal(18,6) NULL,
    [fVapourMass] decimal(18,6) NULL,
    [fFloatTrayVolume] decimal(18,6) NULL,
    [fFloatTrayWeight] decimal(18,6) NULL,
    [fSaveTime] datetime NOT NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fOuterExtendString] nvarchar(max) NULL,
    [fUserData1] nvarchar(250) NULL,
    [fUserData2] nvarchar(250) NULL,
    [fUserData3] nvarchar(250) NULL,
    CONSTRAINT [PK_TM_Tank_Data_DayCollect] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fSaveTime] ASC)
)
GO
-- density history (History_Tank_Density); per-tank tables use tm_Tank_DensityHistory_AddTable_2018_1
CREATE TABLE [dbo].[TM_Tank_DensityHistory] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fSaveTime] datetime NOT NULL,
    [fGaugeGID] uniqueidentifier NULL,
    [fLevel] float NULL DEFAULT ((0)),
    [fTem] float NULL DEFAULT ((0)),
    [fServoAvg] float NULL,
    [fHims] float NULL,
    [fMeasureDensity] decimal(18,6) NULL,
    [fObsDensity] decimal(18,6) NULL,
    [fObsTem] decimal(18,6) NULL,
    [fRefDensity] decimal(18,6) NULL,
    [fP1] float NULL,
    [fP7] decimal(18,6) NULL,
    [fSaveFlag] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Tank_DensityHistory] PRIMARY KEY CLUSTERED ([fSaveTime] ASC)
)
GO
CREATE TABLE [dbo].[TM_Tank_HimsAnalyze] (
    [fTankGID] uniqueidentifier NOT NULL,
    [fSaveTime] datetime NOT NULL,
    [fLPBefore] float NULL,
    [fLPAnalyze] float NULL,
    [fLPAfter] float NULL,
    [fObsDensityBefore] float NULL,
    [fObsDensityCalc] float NULL,
    [fObsDensityCompensate] float NULL,
    [fObsDensityAfter] float NULL,
    [fManualRefDensity] float NULL,
    [fManualObsDensity] float NULL,
    [fManualObsDensityDiff] float NULL,
    [fObsTemperature] float NULL,
    [fUpdateLPMode] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Tank_HimsAnalyze] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fSaveTime] ASC)
)
GO
CREATE TABLE [dbo].[TM_Tank_Correction] (
    [fTankGID] uniqueidentifier NOT NULL,
    [fCorrectionType] nvarchar(50) NOT NULL,
    [fHeight] float NOT NULL DEFAULT ((0)),
    [fMeasureValue] float NULL DEFAULT ((0)),
    [fRealValue] float NULL DEFAULT ((0)),
    [fCorrectionValue] float NULL DEFAULT ((0)),
    [fBeginTime] datetime NULL,
    [fEndTime] datetime NULL,
    CONSTRAINT [PK_TM_Tank_Correction] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fCorrectionType] ASC, [fHeight] ASC)
)
GO
CREATE TABLE [dbo].[TM_Tank_ShellTemperature] (
    [fShellTemGID] uniqueidentifier NOT NULL,
    [fTemperature] float NULL,
    [fIndex] int NULL DEFAULT ((0)),
    [fObjGID] uniqueidentifier NULL,
    [fTag] nvarchar(50) NULL,
    [fDesc] nvarchar(250) NULL,
    [fMount] int NULL DEFAULT ((0)),
    [fTankShellLayer] int NULL DEFAULT ((0)),
    [fAngle] float NULL,
    [fHeight] float NULL,
    [fRadius] float NULL,
    [fDisable] bit NULL DEFAULT ((0)),
    [fUpdateTime] datetime NULL,
    [fSaveTime] datetime NULL,
    CONSTRAINT [PK_TM_Tank_ShellTemperature] PRIMARY KEY CLUSTERED ([fShellTemGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_Tank_ShellTemperature_History] (
    [fSaveTime] datetime NOT NULL,
    [fShellTemGID] uniqueidentifier NOT NULL,
    [fObjGID] uniqueidentifier NOT NULL,
    [fTag] nvarchar(50) NULL,
    [fTemperature] float NULL,
    CONSTRAINT [PK_TM_Tank_ShellTemperature_History] PRIMARY KEY CLUSTERED ([fSaveTime] ASC, [fShellTemGID] ASC, [fObjGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_Tank_AdditionalData_History_Template] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fHistoryGID] uniqueidentifier NOT NULL,
    [fSaveMessage] nvarchar(250) NULL,
    [fSaveTime] datetime NULL,
    [fTankID] uniqueidentifier NULL,
    [fGaugeID] uniqueidentifier NULL,
    [fSnapeGID] uniqueidentifier NULL,
    [fBeginTime] datetime NULL,
    [fEndTime] datetime NULL,
    [fOperatorGID] uniqueidentifier NULL,
    [fAvgTem] decimal(18,6) NULL,
    [fAvgDensity] decimal(18,6) NULL,
    [fProductLevel] decimal(18,6) NULL,
    [fWaterLevel] decimal(18,6) NULL,
    [fProductTem] decimal(18,6) NULL,
    [fMeasureObject] nvarchar(50) NULL,
    [fDensityList] nvarchar(max) NULL,
    [fTemperatureList] nvarchar(max) NULL,
    CONSTRAINT [PK_TM_Tank_AdditionalData_History_Template] PRIMARY KEY CLUSTERED ([fHistoryGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_DailyBalance] (
    [fYear] smallint NOT NULL DEFAULT ((0)),
    [fMonth] smallint NOT NULL DEFAULT ((0)),
    [fDay] smallint NOT NULL DEFAULT ((0)),
    [fMainGID] uniqueidentifier NULL,
    [fTime] datetime NULL,
    [fType] int NULL DEFAULT ((0)),
    [fSubmitUser] uniqueidentifier NULL,
    [fSubmitUserName] nvarchar(50) NULL,
    CONSTRAINT [PK_TM_DailyBalance] PRIMARY KEY CLUSTERED ([fYear] ASC, [fMonth] ASC, [fDay] ASC)
)
GO
CREATE TABLE [dbo].[TM_Config_TankStillMonitor] (
    [fTankGID] uniqueidentifier NOT NULL,
    [fDataField] nvarchar(50) NOT NULL,
    [fDataFieldText] nvarchar(100) NULL,
    [fWaveValue] float NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Config_TankStillMonitor] PRIMARY KEY CLUSTERED ([fTankGID] ASC, [fDataField] ASC)
)
GO
-- tank tasks (TM_Data_TankTask)
CREATE TABLE [dbo].[TM_Data_TankTask3] (
    [fOuterExtendString] nvarchar(max) NULL,
    [fInnerExtendString] nvarchar(max) NULL,
    [fGID] uniqueidentifier NOT NULL,
    [fTankGID] uniqueidentifier NULL,
    [fTankName] nvarchar(50) NULL,
    [fTaskObject] nvarchar(100) NULL,
    [fTaskType] int NULL DEFAULT ((0)),
    [fTaskUserType] nvarchar(50) NULL,
    [fBeginTime] datetime NULL,
    [fAutoBegin] bit NULL DEFAULT ((0)),
    [fEndTime] datetime NULL,
    [fAutoEnd] bit NULL DEFAULT ((0)),
    [fTaskPassword] nvarchar(50) NULL,
    [fStatus] int NULL DEFAULT ((0)),
    [fBeginOperator] nvarchar(50) NULL,
    [fEndOperator] nvarchar(50) NULL,
    [fBeginSubGID] uniqueidentifier NULL,
    [fEndSubGID] uniqueidentifier NULL,
    [fRemindGID] uniqueidentifier NULL,
    [fProductName] nvarchar(50) NULL,
    [fWaste] decimal(18,6) NULL DEFAULT ((0)),
    [fBookAmount] decimal(18,6) NULL,
    [fBookCode] nvarchar(50) NULL,
    [fBookByFieldType] nvarchar(50) NULL,
    [fAppGID] uniqueidentifier NULL,
    [fRemark] nvarchar(250) NULL,
    [fUserData1] nvarchar(250) NULL,
    [fUserData2] nvarchar(250) NULL,
    [fUserData3] nvarchar(250) NULL,
    [fLevelChange] decimal(18,6) NULL DEFAULT ((0)),
    [fProductTemChange] decimal(18,6) NULL DEFAULT ((0)),
    [fGOVChange] decimal(18,6) NULL DEFAULT ((0)),
    [fGSVChange] decimal(18,6) NULL DEFAULT ((0)),
    [fNSVChange] decimal(18,6) NULL DEFAULT ((0)),
    [fTGSVChange] decimal(18,6) NULL DEFAULT ((0)),
    [fMassInAirChange] decimal(18,6) NULL DEFAULT ((0)),
    [fTotalMassChange] decimal(18,6) NULL DEFAULT ((0)),
    [fAutoTask] bit NULL DEFAULT ((0)),
    [fContextTank] nvarchar(250) NULL,
    [fContextGID] uniqueidentifier NULL,
    CONSTRAINT [PK_TM_Data_TankTask3] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_Data_TankTask_Remind2] (
    [fGID] uniqueidentifier NOT NULL,
    [fExpectedValue] float NULL DEFAULT ((0)),
    [fValueSurge] float NULL DEFAULT ((0)),
    [fExpectedType] int NULL DEFAULT ((0)),
    [fExpectedTimeSpan] int NULL,
    [fSoundFile] nvarchar(250) NULL,
    [fPlaySoundNumber] int NULL DEFAULT ((0)),
    [fBeginTime] datetime NULL,
    [fRemaindNumberBeforeEnd] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TM_Data_TankTask_Remind2] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TM_GaugeAccessRecordset] (
    [fGID] uniqueidentifier NOT NULL,
    [fType] int NULL DEFAULT ((0)),
    [fCommand] nvarchar(250) NULL,
    [fTankGID] uniqueidentifier NULL,
    [fGaugeGID] uniqueidentifier NULL,
    [fBeginTime] datetime NULL,
    [fEndTime] datetime NULL,
    [fUser] nvarchar(50) NULL,
    [fHandAccess] bit NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fResult] nvarchar(max) NULL,
    [fHistoryGID] uniqueidentifier NULL,
    CONSTRAINT [PK_TM_GaugeAccessRecordset] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TMLNG_Profile] (
    [fProfileGID] uniqueidentifier NOT NULL,
    [fProfileText] nvarchar(max) NULL,
    [fGaugeID] uniqueidentifier NULL,
    [fTankID] uniqueidentifier NULL,
    [fSnapeGID] uniqueidentifier NULL,
    [fBeginTime] datetime NULL,
    [fEndTime] datetime NULL,
    [fUser] nvarchar(50) NULL,
    [fAvgTem] float NULL,
    [fAvgDensity] float NULL,
    [fProductLevel] float NULL DEFAULT ((0)),
    [fFirstPoint] float NULL DEFAULT ((0)),
    [fIncrement] float NULL DEFAULT ((0)),
    [fDwellTime] int NULL DEFAULT ((0)),
    [fTopScanDistance] float NULL DEFAULT ((0)),
    [fTopScanDirection] int NULL DEFAULT ((0)),
    [fProfileType] int NULL DEFAULT ((0)),
    [fProfileNumber] int NULL DEFAULT ((0)),
    [fMaxLevel] float NULL DEFAULT ((0)),
    [fMinLevel] float NULL DEFAULT ((0)),
    CONSTRAINT [PK_TMLNG_Profile] PRIMARY KEY CLUSTERED ([fProfileGID] ASC)
)
GO
CREATE TABLE [dbo].[TMLNG_Profile_Points] (
    [fProfileGID] uniqueidentifier NOT NULL,
    [fLevel] float NOT NULL DEFAULT ((0)),
    [fTem] float NULL DEFAULT ((0)),
    [fDensity] float NULL DEFAULT ((0)),
    [fAvgTem] float NULL,
    [fAvgDensity] float NULL,
    CONSTRAINT [PK_TMLNG_Profile_Points] PRIMARY KEY CLUSTERED ([fProfileGID] ASC, [fLevel] ASC)
)
GO
CREATE TABLE [dbo].[MessageCenter_Data] (
    [fKey] uniqueidentifier NOT NULL,
    [fMessage] nvarchar(max) NULL,
    [fNeedConfirm] bit NULL DEFAULT ((0)),
    [fConfirmType] int NULL DEFAULT ((0)),
    [fClassGID] uniqueidentifier NULL,
    [fType] int NULL DEFAULT ((0)),
    [fHandleUser] uniqueidentifier NULL,
    [fHandleTime] datetime NULL,
    [fHandleResult] int NULL DEFAULT ((0)),
    [fAutoCloseSecond] int NULL DEFAULT ((0)),
    [fParentGID] uniqueidentifier NULL,
    CONSTRAINT [PK_MessageCenter_Data] PRIMARY KEY CLUSTERED ([fKey] ASC)
)
GO
CREATE TABLE [dbo].[App_Data] (
    [fOwnerGID] uniqueidentifier NOT NULL,
    [fClassName] nvarchar(50) NOT NULL,
    [fValue] nvarchar(max) NULL,
    CONSTRAINT [PK_App_Data] PRIMARY KEY CLUSTERED ([fOwnerGID] ASC, [fClassName] ASC)
)
GO
CREATE TABLE [dbo].[App_History_Data] (
    [fOwnerGID] uniqueidentifier NOT NULL,
    [fClassName] nvarchar(50) NOT NULL,
    [fValue] nvarchar(max) NULL,
    [fSaveTime] datetime NOT NULL,
    CONSTRAINT [PK_App_History_Data] PRIMARY KEY CLUSTERED ([fOwnerGID] ASC, [fClassName] ASC, [fSaveTime] ASC)
)
GO
-- Modbus output map (DalnoLix.TankMonitorFacade ETConfigModbusExport)
CREATE TABLE [dbo].[TMF_ModbusExport_Config] (
    [fGID] uniqueidentifier NOT NULL,
    [fModuleType] int NULL DEFAULT ((0)),
    [fFieldName] nvarchar(50) NULL,
    [fDataType] int NULL DEFAULT ((0)),
    [fValueAddress] int NULL DEFAULT ((0)),
    [fPrecision] float NULL DEFAULT ((0)),
    [fUnitAdjust] float NULL DEFAULT ((0)),
    [fMax] float NULL DEFAULT ((0)),
    [fMin] float NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fModifyUser] nvarchar(50) NULL,
    [fModifyTime] datetime NULL,
    [fObjectGID] uniqueidentifier NULL,
    [fObjectType] int NULL DEFAULT ((0)),
    [fOffset] float NULL DEFAULT ((0)),
    [fModbusFunction] int NULL DEFAULT ((0)),
    [fNullValueHandle] int NULL DEFAULT ((0)),
    [fUserDefindExport] float NULL,
    [fRepeat] bit NULL DEFAULT ((0)),
    [fRepeatIncrement] int NULL DEFAULT ((0)),
    [fRepeatNumber] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TMF_ModbusExport_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TMF_DBExport_Config] (
    [fGID] uniqueidentifier NOT NULL,
    [fModifyUser] nvarchar(50) NULL,
    [fModifyTime] datetime NULL,
    [fCreateUser] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    [fModuleType] int NULL DEFAULT ((0)),
    [fMyFieldName] nvarchar(50) NULL,
    [fDataType] nvarchar(50) NULL,
    [fDataLength] int NULL DEFAULT ((0)),
    [fObjectFieldName] nvarchar(50) NULL,
    [fUnitAdjust] float NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    CONSTRAINT [PK_TMF_DBExport_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
CREATE TABLE [dbo].[TMF_OPCServer_Config] (
    [fGID] uniqueidentifier NOT NULL,
    [fModifyUser] nvarchar(50) NULL,
    [fModifyTime] datetime NULL,
    [fCreateUser] nvarchar(50) NULL,
    [fCreateTime] datetime NULL,
    [fOPCModule] int NULL DEFAULT ((0)),
    [fObjectGID] uniqueidentifier NULL,
    [fDataType] nvarchar(50) NULL,
    [fObjectType] int NULL DEFAULT ((0)),
    [fFieldName] nvarchar(50) NULL,
    [fOPCTagName] nvarchar(100) NULL,
    [fUnitAdjust] float NULL DEFAULT ((0)),
    [fRemark] nvarchar(250) NULL,
    [fOrder] int NULL DEFAULT ((0)),
    CONSTRAINT [PK_TMF_OPCServer_Config] PRIMARY KEY CLUSTERED ([fGID] ASC)
)
GO
-- the loading tickets with their cabins (DSSendTicket View_SendTicket)
CREATE VIEW [dbo].[View_SendTicket]
AS
SELECT m.serialNo, m.checkCode, m.equipmentAddress, m.bayCode, m.transactionNumber, m.conveyanceType, m.conveyanceCode,
    m.conveyanceDriver, m.operatorUser, m.beginValidDate, m.unitType, m.endValidDate, m.blnPrinted, m.blnStock,
    m.shipped AS mainShipped, m.errIndex AS mainErrIndex, m.remark AS mainRemark, m.State, m.nvarMaker, m.dtMake,
    m.updateUser, m.updateStamp AS mainUpdateStamp, m.updateTime,
    s.intID, s.mainID, s.planID, s.bill_of_ladingCode, s.goodsCode, s.shipperCode, s.customerCode, s.cabinIndex, s.cabinCode,
    s.tankCode, s.instrumentAddress, s.armIndex, s.slotID, s.cabinMaxAmount, s.surplusAmount, s.presetAmount, s.realAmount,
    s.entryNumber, s.grossAmount, s.netAmount, s.accumGrossBeforeAmount, s.accumGrossAfterAmount, s.accumNetBeforeAmount,
    s.accumNetAfterAmount, s.additiveAmount1, s.additiveAmount2, s.additiveAmount3, s.additiveAmount4, s.errIndex, s.errInfo,
    s.temperature, s.lastTemperature, s.density, s.remark, s.shipped, s.intState, s.beginFillTime, s.endFillTime, s.updateStamp
FROM [dbo].[SendMainTicket] AS m
    INNER JOIN [dbo].[SendSubTicket] AS s ON s.mainID = m.intID
GO
-- tasks with the readings of their begin and end snapshots (DalnoLix.Entity View_TankTask)
CREATE VIEW [dbo].[View_TankTask]
AS
SELECT t.*,
    b.fLevel AS fBeginLevel, e.fLevel AS fEndLevel,
    b.fWaterLevel AS fBeginWaterLevel, e.fWaterLevel AS fEndWaterLevel,
    b.fTemperature AS fBeginTemperature, e.fTemperature AS fEndTemperature,
    b.fTOV AS fBeginTOV, e.fTOV AS fEndTOV,
    b.fWeightInAir AS fBeginWeightInAir, e.fWeightInAir AS fEndWeightInAir,
    ISNULL(e.fRefDensity, b.fRefDensity) AS fRefDensity,
    b.fTGSV AS fBeginTGSV, e.fTGSV AS fEndTGSV
FROM [dbo].[TM_Data_TankTask3] AS t
    LEFT JOIN [dbo].[TM_Tank_Data_Snape2] AS b ON b.fSnapeGID = t.fBeginSubGID
    LEFT JOIN [dbo].[TM_Tank_Data_Snape2] AS e ON e.fSnapeGID = t.fEndSubGID
GO
-- the task view with the amount moved by each kind of task (DalnoLix.Entity View_TankTaskB; EMTankTask input 1, output 2,
-- switchin 4, switchout 8, lostCheck 16, other tasks 32 and 64), as weight in air
CREATE VIEW [dbo].[View_TankTaskB]
AS
SELECT v.*,
    CASE WHEN v.fTaskType = 1 THEN v.fEndWeightInAir - v.fBeginWeightInAir END AS oilIn,
    CASE WHEN v.fTaskType = 4 THEN v.fEndWeightInAir - v.fBeginWeightInAir END AS zhuanRu,
    CASE WHEN v.fTaskType = 2 THEN v.fBeginWeightInAir - v.fEndWeightInAir END AS oilOut,
    CASE WHEN v.fTaskType = 8 THEN v.fBeginWeightInAir - v.fEndWeightInAir END AS zhuanChu,
    CASE WHEN v.fTaskType = 16 THEN v.fBeginWeightInAir - v.fEndWeightInAir END AS lostAmount,
    CASE WHEN v.fTaskType IN (32, 64) THEN v.fEndWeightInAir - v.fBeginWeightInAir END AS otherTask
FROM [dbo].[View_TankTask] AS v
GO
-- schema version, read by DBUpdate (Select dbo.[FunVersion]()); UpdateDBVersion sets it
CREATE FUNCTION [dbo].[FunVersion]()
RETURNS int
AS
BEGIN
    RETURN 122
END
GO
-- default positions: the administrator with every right of the main program, the operator with the
-- default rights (userRule); the first operator is created by the setup guide (step E)
INSERT INTO [dbo].[Base_Department] ([fGID], [fDeptName], [fContactName], [fPhone], [fState], [fRemark], [fRight])
VALUES ('6A1C0B52-7F4E-4C1D-9E2B-000000000001', N'系统管理员', N'', N'', 1, N'', N'<?xml version="1.0" encoding="utf-8"?><!DOCTYPE RightRoot [
<!ELEMENT RightRoot ANY>
<!ELEMENT ApplicationRight ANY>
<!ELEMENT Right ANY>
<!ATTLIST ApplicationRight SSN ID #REQUIRED Text CDATA #REQUIRED value CDATA #REQUIRED>
<!ATTLIST Right SSN ID #REQUIRED Text CDATA #REQUIRED value CDATA #REQUIRED>
]><RightRoot>  <ApplicationRight SSN="DalnoLix.Main" Text="系统" value="1">    <Right SSN="DalnoLix.Main.System" Text="系统" value="1">      <Right SSN="DalnoLix.Main.System.ModifyPassword" Text="修改密码" value="1" />      <Right SSN="DalnoLix.Main.System.SystemLog" Text="系统日志" value="1" />      <Right SSN="DalnoLix.Main.System.ConnectionConfig" Text="数据库连接设置" value="1" />      <Right SSN="DalnoLix.Main.System.InitGuide" Text="系统设置向导" value="1" />      <Right SSN="DalnoLix.Main.System.DBBackup" Text="数据库备份" value="1">        <Right SSN="DalnoLix.Main.System.DBBackup.Backup" Text="备份" value="1" />        <Right SSN="DalnoLix.Main.System.DBBackup.PathConfig" Text="备份路径设置" value="1" />        <Right SSN="DalnoLix.Main.System.DBBackup.TimerConfig" Text="定时备份设置" value="1" />      </Right>      <Right SSN="DalnoLix.Main.System.ClearHistory" Text="清除历史数据" value="1">        <Right SSN="DalnoLix.Main.System.ClearHistory.Do" Text="清除" value="1" />        <Right SSN="DalnoLix.Main.System.ClearHistory.ShrinkDatabase" Text="收缩数据库" value="1" />        <Right SSN="DalnoLix.Main.System.ClearHistory.DatabaseMaxSize" Text="数据库容量上限" value="1" />      </Right>      <Right SSN="DalnoLix.Main.System.Register" Text="软件注册" value="1" />      <Right SSN="DalnoLix.Main.System.PluginConfig" Text="插件设置" value="1" />      <Right SSN="DalnoLix.Main.System.WorkShift" Text="交接班" value="1" />      <Right SSN="DalnoLix.Main.System.Tools" Text="工具" value="1">        <Right SSN="DalnoLix.Main.System.Tools.Calculator" Text="计算器" value="1" />        <Right SSN="DalnoLix.Main.System.Tools.CommView" Text="通信监视" value="1" />      </Right>      <Right SSN="DalnoLix.Main.System.Exit" Text="退出系统" value="1" />    </Right>    <Right SSN="DalnoLix.Main.Config" Text="基础资料" value="1">      <Right SSN="DalnoLix.Main.Config.SystemConfig" Text="系统参数" value="1">        <Right SSN="DalnoLix.Main.Config.SystemConfig.Update" Text="修改" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.UserGroup" Text="岗位" value="1">        <Right SSN="DalnoLix.Main.Config.UserGroup.Add" Text="添加" value="1" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Update" Text="修改" value="1" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Delete" Text="删除" value="1" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Right" Text="权限设置" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.Operator" Text="操作员" value="1">        <Right SSN="DalnoLix.Main.Config.Operator.Add" Text="添加" value="1" />        <Right SSN="DalnoLix.Main.Config.Operator.Update" Text="修改" value="1" />        <Right SSN="DalnoLix.Main.Config.Operator.Delete" Text="删除" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.ProductManage" Text="油品" value="1">        <Right SSN="DalnoLix.Main.Config.ProductManage.Add" Text="添加" value="1" />        <Right SSN="DalnoLix.Main.Config.ProductManage.Update" Text="修改" value="1" />        <Right SSN="DalnoLix.Main.Config.ProductManage.Delete" Text="删除" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.TanksManage" Text="储罐" value="1">        <Right SSN="DalnoLix.Main.Config.TanksManage.Add" Text="添加" value="1" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Update" Text="修改" value="1" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Delete" Text="删除" value="1" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Para" Text="参数" value="1" />        <Right SSN="DalnoLix.Main.Config.TanksManage.VolumeTable" Text="容积表" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.TankGroupManage" Text="罐组" value="1">        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Add" Text="添加" value="1" />        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Update" Text="修改" value="1" />        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Delete" Text="删除" value="1" />      </Right>      <Right SSN="DalnoLix.Main.Config.Customer" Text="客户" value="1" />      <Right SSN="DalnoLix.Main.Config.shipper" Text="货主" value="1" />      <Right SSN="DalnoLix.Main.Config.Car" Text="车辆" value="1" />      <Right SSN="DalnoLix.Main.Config.Train" Text="火车" value="1" />      <Right SSN="DalnoLix.Main.Config.Ship" Text="船舶" value="1" />    </Right>  </ApplicationRight>  <ApplicationRight SSN="DalnoLix.Common" Text="公共" value="1">    <Right SSN="DalnoLix.Common.Report" Text="报表" value="1">      <Right SSN="DalnoLix.Common.Report.MessageQuery" Text="消息查询" value="1" />    </Right>  </ApplicationRight></RightRoot>')
INSERT INTO [dbo].[Base_Department] ([fGID], [fDeptName], [fContactName], [fPhone], [fState], [fRemark], [fRight])
VALUES ('6A1C0B52-7F4E-4C1D-9E2B-000000000002', N'操作员', N'', N'', 1, N'', N'<?xml version="1.0" encoding="utf-8"?><!DOCTYPE RightRoot [
<!ELEMENT RightRoot ANY>
<!ELEMENT ApplicationRight ANY>
<!ELEMENT Right ANY>
<!ATTLIST ApplicationRight SSN ID #REQUIRED Text CDATA #REQUIRED value CDATA #REQUIRED>
<!ATTLIST Right SSN ID #REQUIRED Text CDATA #REQUIRED value CDATA #REQUIRED>
]><RightRoot>  <ApplicationRight SSN="DalnoLix.Main" Text="系统" value="1">    <Right SSN="DalnoLix.Main.System" Text="系统" value="1">      <Right SSN="DalnoLix.Main.System.ModifyPassword" Text="修改密码" value="1" />      <Right SSN="DalnoLix.Main.System.SystemLog" Text="系统日志" value="0" />      <Right SSN="DalnoLix.Main.System.ConnectionConfig" Text="数据库连接设置" value="0" />      <Right SSN="DalnoLix.Main.System.InitGuide" Text="系统设置向导" value="0" />      <Right SSN="DalnoLix.Main.System.DBBackup" Text="数据库备份" value="0">        <Right SSN="DalnoLix.Main.System.DBBackup.Backup" Text="备份" value="0" />        <Right SSN="DalnoLix.Main.System.DBBackup.PathConfig" Text="备份路径设置" value="0" />        <Right SSN="DalnoLix.Main.System.DBBackup.TimerConfig" Text="定时备份设置" value="0" />      </Right>      <Right SSN="DalnoLix.Main.System.ClearHistory" Text="清除历史数据" value="0">        <Right SSN="DalnoLix.Main.System.ClearHistory.Do" Text="清除" value="0" />        <Right SSN="DalnoLix.Main.System.ClearHistory.ShrinkDatabase" Text="收缩数据库" value="0" />        <Right SSN="DalnoLix.Main.System.ClearHistory.DatabaseMaxSize" Text="数据库容量上限" value="0" />      </Right>      <Right SSN="DalnoLix.Main.System.Register" Text="软件注册" value="1" />      <Right SSN="DalnoLix.Main.System.PluginConfig" Text="插件设置" value="0" />      <Right SSN="DalnoLix.Main.System.WorkShift" Text="交接班" value="1" />      <Right SSN="DalnoLix.Main.System.Tools" Text="工具" value="1">        <Right SSN="DalnoLix.Main.System.Tools.Calculator" Text="计算器" value="1" />        <Right SSN="DalnoLix.Main.System.Tools.CommView" Text="通信监视" value="0" />      </Right>      <Right SSN="DalnoLix.Main.System.Exit" Text="退出系统" value="1" />    </Right>    <Right SSN="DalnoLix.Main.Config" Text="基础资料" value="0">      <Right SSN="DalnoLix.Main.Config.SystemConfig" Text="系统参数" value="0">        <Right SSN="DalnoLix.Main.Config.SystemConfig.Update" Text="修改" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.UserGroup" Text="岗位" value="0">        <Right SSN="DalnoLix.Main.Config.UserGroup.Add" Text="添加" value="0" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Update" Text="修改" value="0" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Delete" Text="删除" value="0" />        <Right SSN="DalnoLix.Main.Config.UserGroup.Right" Text="权限设置" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.Operator" Text="操作员" value="0">        <Right SSN="DalnoLix.Main.Config.Operator.Add" Text="添加" value="0" />        <Right SSN="DalnoLix.Main.Config.Operator.Update" Text="修改" value="0" />        <Right SSN="DalnoLix.Main.Config.Operator.Delete" Text="删除" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.ProductManage" Text="油品" value="0">        <Right SSN="DalnoLix.Main.Config.ProductManage.Add" Text="添加" value="0" />        <Right SSN="DalnoLix.Main.Config.ProductManage.Update" Text="修改" value="0" />        <Right SSN="DalnoLix.Main.Config.ProductManage.Delete" Text="删除" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.TanksManage" Text="储罐" value="0">        <Right SSN="DalnoLix.Main.Config.TanksManage.Add" Text="添加" value="0" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Update" Text="修改" value="0" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Delete" Text="删除" value="0" />        <Right SSN="DalnoLix.Main.Config.TanksManage.Para" Text="参数" value="0" />        <Right SSN="DalnoLix.Main.Config.TanksManage.VolumeTable" Text="容积表" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.TankGroupManage" Text="罐组" value="0">        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Add" Text="添加" value="0" />        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Update" Text="修改" value="0" />        <Right SSN="DalnoLix.Main.Config.TankGroupManage.Delete" Text="删除" value="0" />      </Right>      <Right SSN="DalnoLix.Main.Config.Customer" Text="客户" value="0" />      <Right SSN="DalnoLix.Main.Config.shipper" Text="货主" value="0" />      <Right SSN="DalnoLix.Main.Config.Car" Text="车辆" value="0" />      <Right SSN="DalnoLix.Main.Config.Train" Text="火车" value="0" />      <Right SSN="DalnoLix.Main.Config.Ship" Text="船舶" value="0" />    </Right>  </ApplicationRight>  <ApplicationRight SSN="DalnoLix.Common" Text="公共" value="1">    <Right SSN="DalnoLix.Common.Report" Text="报表" value="1">      <Right SSN="DalnoLix.Common.Report.MessageQuery" Text="消息查询" value="1" />    </Right>  </ApplicationRight></RightRoot>')
GO
