/*
 * Lists Modbus function codes as plain numbers, not bit flags: 1 to 7, 15 and 0x10 for reads and
 * writes, 0 for none-or-all, and two values with the 0x80 bit set. Every later member is an alias
 * that holds one of those numbers under a name callers use. Because several names share each
 * number, turning a value back into text can give any of its names, while the number itself stays
 * the same.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// The members are not powers of two, so OR-ing them mixes codes: cReadCoils |
  /// cReadHoldingRegister is 1 | 3 = 3, which reads back as cReadHoldingRegister.
  /// </summary>
  public enum EMModbusFunction {
    /// <summary>
    /// 无具体功能码
    /// </summary>
    [LangueDescriptionAttribute("所有")]
    [LangueDescription("en", "All")]
    noneOrAll = 0,
    /// <summary>
    /// 读线圈状态
    /// </summary>
    [LangueDescriptionAttribute("读线圈状态")]
    [LangueDescription("en", "Read Coils")]
    cReadCoils = 1,
    /// <summary>
    /// 读输入状态
    /// </summary>
    [LangueDescriptionAttribute("读输入状态")]
    [LangueDescription("en", "Read Discrete Inputs")]
    cReadDiscreteInputs = 2,
    /// <summary>
    /// 读保持寄存器
    /// </summary>
    [LangueDescriptionAttribute("读保持寄存器")]
    [LangueDescription("en", "Read Holding Register")]
    cReadHoldingRegister = 3,
    /// <summary>
    /// 读输入寄存器
    /// </summary>
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    cReadInputRegister = 4,
    /// <summary>
    /// 设置线圈状态
    /// </summary>
    [LangueDescriptionAttribute("单写线圈状态")]
    [LangueDescription("en", "Write Single Coil")]
    cWriteSingleCoil = 5,
    /// <summary>
    /// 设写入单值寄存器
    /// </summary>
    [LangueDescriptionAttribute("单写寄存器")]
    [LangueDescription("en", "Write Single Register")]
    cWriteSingleRegister = 6,
    /// <summary>
    /// 读取异常代码
    /// </summary>
    [LangueDescriptionAttribute("读取异常状态")]
    [LangueDescription("en", "Read Exception Code")]
    cReadExceptionCode = 7,
    /// <summary>
    /// 写线圈状态
    /// </summary>
    [LangueDescriptionAttribute("批次写线圈状态")]
    [LangueDescription("en", "Write Batch Coil")]
    cWriteBatchCoil = 15,
    /// <summary>
    /// 写多重寄存器
    /// </summary>
    [LangueDescriptionAttribute("批次写寄存器")]
    [LangueDescription("en", "Write Batch Register")]
    cWriteBatchRegister = 0x10,
    //扩展的异常 Error = Function|0x80
    /// <summary>
    /// 读取超出索引
    /// </summary>
    [LangueDescriptionAttribute("读取超出索引")]
    [LangueDescription("en", "Read Out Of Index")]
    cReadOutOfIndex = 0x80 + 1,
    /// <summary>
    /// 不存在的地址位
    /// </summary>
    [LangueDescriptionAttribute("不存在地址位")]
    [LangueDescription("en", "Invalid Value Address")]
    cInvalidValueAddress = 0x80 + 4,
    // Other names of the same values, as the callers spell them.
    [LangueDescriptionAttribute("读线圈状态")]
    [LangueDescription("en", "Read Coils")]
    Read_Coil_Status = cReadCoils,
    /// <summary>
    /// This alias and the ones after it, through ReadInputRegister_04, copy the description
    /// attributes of the member whose value they take, so a per-name description lookup gives the
    /// same text for either name.
    /// </summary>
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    Read_Input_Registers = cReadInputRegister,
    [LangueDescriptionAttribute("读保持寄存器")]
    [LangueDescription("en", "Read Holding Register")]
    Read_Multiple_Holding_Registers = cReadHoldingRegister,
    [LangueDescriptionAttribute("读线圈状态")]
    [LangueDescription("en", "Read Coils")]
    eReadOutState = cReadCoils,
    [LangueDescriptionAttribute("读输入状态")]
    [LangueDescription("en", "Read Discrete Inputs")]
    eReadInState = cReadDiscreteInputs,
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    wordReadOnlyInputRegisters = cReadInputRegister,
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    emReadInputRegisters = cReadInputRegister,
    [LangueDescriptionAttribute("读保持寄存器")]
    [LangueDescription("en", "Read Holding Register")]
    wordReadOnlyHoldingRegisters = cReadHoldingRegister,
    [LangueDescriptionAttribute("读保持寄存器")]
    [LangueDescription("en", "Read Holding Register")]
    emReadHoldingRegisters = cReadHoldingRegister,
    [LangueDescriptionAttribute("读线圈状态")]
    [LangueDescription("en", "Read Coils")]
    rRead0X = cReadCoils,
    [LangueDescriptionAttribute("读输入状态")]
    [LangueDescription("en", "Read Discrete Inputs")]
    rRead1X = cReadDiscreteInputs,
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    rRead3X = cReadInputRegister,
    [LangueDescriptionAttribute("读保持寄存器")]
    [LangueDescription("en", "Read Holding Register")]
    rRead4X = cReadHoldingRegister,
    [LangueDescriptionAttribute("读输入寄存器")]
    [LangueDescription("en", "Read Input Register")]
    ReadInputRegister_04 = cReadInputRegister,
    /// <summary>
    /// Unlike the aliases above, this one carries no description attributes, so an attribute lookup
    /// on this name finds none, even though its value 4 has them under cReadInputRegister.
    /// </summary>
    Input_Register_4 = cReadInputRegister,
    
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    readCoils = cReadCoils,
    /// <summary>
    /// From here on no alias carries description attributes; these aliases only give existing codes
    /// extra names.
    /// </summary>
    readDiscreteInputs = cReadDiscreteInputs,
    readHoldingRegister = cReadHoldingRegister,
    readInputRegister = cReadInputRegister,
    /// <summary>
    /// all is 0, the same number as noneOrAll, not a combination of the other codes.
    /// </summary>
    all = noneOrAll,
    WriteSingleRegister = cWriteSingleRegister,
    ForceSingleCoil = cWriteSingleCoil,
    /// <summary>
    /// HadException is 7, cReadExceptionCode, not one of the 0x80-based values cReadOutOfIndex
    /// (0x81) or cInvalidValueAddress (0x84).
    /// </summary>
    HadException = cReadExceptionCode,
    ReadCoil = cReadCoils,
    ReadDiscrete = cReadDiscreteInputs,
    WriteSingleCoil = cWriteSingleCoil,
    ReadInputContacts = cReadDiscreteInputs,
    /// <summary>
    /// PrecetHoldingRegister, WriteSingleRegister and WriteGaugeRegister all resolve to 6.
    /// </summary>
    PrecetHoldingRegister = cWriteSingleRegister,
    WriteGaugeRegister = cWriteSingleRegister,
    /// <summary>
    /// WriteGaugeRegisters and WriteMultipleRegisters are 0x10, the batch register write, while the
    /// singular WriteGaugeRegister is 6.
    /// </summary>
    WriteGaugeRegisters = cWriteBatchRegister,
    ReadGaugeHoldingRegister = cReadHoldingRegister,
    ReadHoldingRegisters = cReadHoldingRegister,
    WriteMultipleRegisters = cWriteBatchRegister,
  }
}
