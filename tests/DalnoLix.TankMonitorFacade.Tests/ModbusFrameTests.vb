Imports System.Reflection
Imports System.Text
Imports DalnoLix.TankMonitorFacade
Imports DalnoLix.Contracts.Base

''' <summary>
''' The Modbus output's frame rules: the RTU CRC and the cutting of request frames out of a serial
''' byte stream, the register address rule, and the values a register item answers when its field
''' has no usable value.
''' </summary>
Public Class ModbusFrameTests

    ''' <summary>The RTU protocol with the frames it cut out recorded instead of answered.</summary>
    Private Class RtuUnderTest
        Inherits ModbusProtocolRTU
        Public ReadOnly mFrames As New List(Of Byte())
        Public Sub New()
            Me.New(New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "COM-T"})
        End Sub
        Private Sub New(pConfig As DalnoLix.Entity.Config_Communication)
            MyBase.New(New ModbusExport(Nothing), pConfig)
            setComConfig(pConfig)
            mAddress = 1
        End Sub
        Public Function crc(pData As Byte()) As Byte()
            Return getCRCCode(pData)
        End Function
        Public Overrides Sub parseReceivedData(pFrame() As Byte)
            mFrames.Add(pFrame)
        End Sub
    End Class

    Private Class HandlerUnderTest
        Inherits ModbusRequestHandler
        Public Sub New()
            MyBase.New(New ModbusExport(Nothing))
        End Sub
        Public Sub New(pExport As ModbusExport)
            MyBase.New(pExport)
        End Sub
        Public Function realAddress(pProtocol As ModbusProtocolBase, pAddress As Integer) As Integer
            Return getRealBeginAddress(pProtocol, pAddress)
        End Function
        Public Function abnormal(pRow As ETConfigModbusExport) As SuccessFailResult(Of Object)
            Return CType(GetType(ModbusRequestHandler).GetMethod("returnObjectAbnormal", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Me, {pRow}), SuccessFailResult(Of Object))
        End Function
        Public Function value(pRow As ETConfigModbusExport) As SuccessFailResult(Of Object)
            Return CType(GetType(ModbusRequestHandler).GetMethod("getObject", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Me, {pRow}), SuccessFailResult(Of Object))
        End Function
    End Class

    Private Shared Function withCrc(pRtu As RtuUnderTest, ParamArray pData As Byte()) As Byte()
        Return pData.Concat(pRtu.crc(pData)).ToArray
    End Function

    <Fact>
    Public Sub CrcIsModbusCrc16LowByteFirst()
        Dim lRtu As New RtuUnderTest
        Assert.Equal(New Byte() {&H37, &H4B}, lRtu.crc(Encoding.ASCII.GetBytes("123456789")))
        Assert.Equal(New Byte() {&HC5, &HCD}, lRtu.crc(New Byte() {1, 3, 0, 0, 0, &HA}))
    End Sub

    <Fact>
    Public Sub RequestFramesAreCutOutOfNoiseSplitChunksAndBadChecksums()
        Dim lRtu As New RtuUnderTest
        Dim lFirst As Byte() = withCrc(lRtu, 1, 3, 0, 0, 0, &HA)
        Dim lSecond As Byte() = withCrc(lRtu, 1, 4, 0, &H10, 0, 2)
        ' Noise before the frame, and the frame split over two reads.
        lRtu.getInputMessage(New Byte() {&HFF, &H13}.Concat(lFirst.Take(3)).ToArray)
        lRtu.getInputMessage(lFirst.Skip(3).ToArray)
        ' A frame with a wrong checksum and one for another slave, then a good one.
        lRtu.getInputMessage(New Byte() {1, 3, 0, 0, 0, &HA, 0, 0}.Concat(withCrc(lRtu, 2, 3, 0, 0, 0, 1)).Concat(lSecond).ToArray)
        Assert.Equal(2, lRtu.mFrames.Count)
        Assert.Equal(lFirst, lRtu.mFrames(0))
        Assert.Equal(lSecond, lRtu.mFrames(1))
    End Sub

    <Fact>
    Public Sub RegisterAddressesAreOneBasedUnlessTheChannelCountsFromZero()
        Dim lHandler As New HandlerUnderTest
        Dim lRtu As New RtuUnderTest
        Assert.Equal(1000, lHandler.realAddress(lRtu, 999))

        Dim lConfig As New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "TCP-T"}
        lConfig.setInnerExtendObject(New DalnoLix.Entity.ModbusTcpServerExtend With {.valueAddressBeginZero = True})
        Dim lTcp As New ModbusProtocolTcp(New ModbusExport(Nothing), lConfig)
        lTcp.setComConfig(lConfig)
        Assert.Equal(999, lHandler.realAddress(lTcp, 999))
    End Sub

    <Fact>
    Public Sub AMissingValueAnswersWhatTheItemsNoValueRuleSays()
        Dim lHandler As New HandlerUnderTest
        Dim lRow As New ETConfigModbusExport With {.fDataType = EMModbusDataType.ShortInt, .fMin = -5, .fMax = 50, .fPrecision = 0.1, .fUnitAdjust = 1}
        lRow.fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero
        Assert.Equal(CShort(0), lHandler.abnormal(lRow).mValue)
        lRow.fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Max
        Assert.Equal(CShort(500), lHandler.abnormal(lRow).mValue)
        lRow.fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Min
        Assert.Equal(CShort(-50), lHandler.abnormal(lRow).mValue)
        lRow.fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.UserDefind
        lRow.fUserDefindExport = 7
        Assert.Equal(CShort(70), lHandler.abnormal(lRow).mValue)
        ' Without a user value the item answers nothing, which the protocols turn into an exception reply.
        lRow.fUserDefindExport = Nothing
        Assert.True(lHandler.abnormal(lRow).isNothing)
        ' A float register keeps the value, scaled by the unit factor only.
        lRow.fDataType = EMModbusDataType.Float
        lRow.fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Max
        Assert.Equal(50.0F, lHandler.abnormal(lRow).mValue)
    End Sub

    ''' <summary>
    ''' The value a mapped register answers from its tank field: kept within the item's min and max;
    ''' a value its register type cannot hold answers the item's no-value rule; in the 16-bit share
    ''' mode the register holds the value's place between min and max.
    ''' </summary>
    <Fact>
    Public Sub ValuesAreClampedToTheItemRangeOrAnsweredAsASixteenBitShare()
        Dim lGID As Guid = Guid.NewGuid
        Using lMain As New TankMonitorFacadeMain With {.mProperty = New MyProperty, .mTankFarm = TestTankFarm.create(lGID, 12.345D)}
            Dim lHandler As New HandlerUnderTest(New ModbusExport(lMain))
            Dim lRow As New ETConfigModbusExport With {.fObjectType = EMObjectType.tank, .fObjectGID = lGID, .fFieldName = "fLevel",
                .fDataType = EMModbusDataType.ShortInt, .fMin = 0, .fMax = 10, .fPrecision = 0.1, .fUnitAdjust = 1, .fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero}
            Assert.Equal(CShort(100), lHandler.value(lRow).mValue)
            ' 12.345 in steps of 0.0001 does not fit 16 bits.
            lRow.fPrecision = 0.0001
            Assert.Equal(CShort(0), lHandler.value(lRow).mValue)
            lRow.fPrecision = 0.1
            lRow.fMax = 20
            lMain.mProperty.mModusExportDataMode = EMModbusExportDataMode.Int16Mode
            Assert.Equal(CUShort(40451), lHandler.value(lRow).mValue)
        End Using
    End Sub
End Class
