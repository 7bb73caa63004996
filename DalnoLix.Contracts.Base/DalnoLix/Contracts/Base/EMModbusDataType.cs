namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Members are bit values that give a type tag, not a byte size; emInt32 is 4 and emUInt32 is 8.
  /// The swapped forms shift their base type by 3: emSwappedSingle is 16 &lt;&lt; 3 = 128, and
  /// emSwappedDouble is 32 &lt;&lt; 3 = 256.
  /// </summary>
  public enum EMModbusDataType {
    emInt16 = 1,
    emUInt16 = 2,
    emInt32 = 4,
    emUInt32 = 8,
    emSingle = 1 << 4,
    emDouble = 1 << 5,
    emBit = 1<<6, // 位
    emSwappedSingle = emSingle << 3, //单浮点，字节顺序反序
    emSwappedDouble = emDouble << 3,  //双浮点，字节顺序反序
    // Other names of the same values, as the callers spell them.
    eBit = emBit,
    eInt16 = emInt16,
    eUInt16 = emUInt16,
    eInt32 = emInt32,
    eUInt32 = emUInt32,
    eSingleFloat = emSingle,
    eDoubleFloat = emDouble,
    eswappedSingleFloat = emSwappedSingle,
    eswappedDoubleFloat = emSwappedDouble,
    Int16_有符号 = emInt16,
    UInt16_无符号 = emUInt16,
    Int32_有符号 = emInt32,
    UInt32_无符号 = emUInt32,
    Float_浮点单精度 = emSingle,
    Float_浮点单精度首尾调换 = emSwappedSingle,
    Double_双精度 = emDouble,
    Double_双精度首尾调换 = emSwappedDouble,
    DoubleInteger = emInt32,
    DLG_REAL = emSingle,
    EnumNumber = emInt16,
    mShortInt = emInt16,
    UInt16 = emUInt16,
    Int32 = emInt32,
    Float = emSingle,
    // ... and as the output module (DalnoLix.TankMonitorFacade) spells them (names of its register map, its grid and its
    // repeat steps; the register count of each follows the base type).
    Bool = emBit, Byte = emBit,
    ShortInt = emInt16, Signed_16 = emInt16, Word1C = emInt16,
    UnsignedShortInt = emUInt16, Word_16_Swap = emUInt16, Word61 = emUInt16,
    Int = emInt32, Word_32 = emInt32, Long1C = emInt32,
    UnsignedInt = emUInt32, Word_32_Swap = emUInt32, Long61 = emUInt32,
    Word_16 = emSingle, WordInteger = emSingle, FLOAT_AB_16_INVERSE = emSingle,
    ReverseFloat = emSwappedSingle, SwappedFloat = emSwappedSingle, FloatSwap = emSwappedSingle, WordIntegerExchange = emSwappedSingle, FLOAT_CDAB_32_INVERSE = emSwappedSingle,
    Double = emDouble, LongFloat = emDouble, FLOAT_ABCD_32_INVERSE = emDouble,
    ReverseDouble = emSwappedDouble, SwappedDouble = emSwappedDouble, Signed_32_Swap = emSwappedDouble, LongIntegerExchange = emSwappedDouble, FLOAT_BADC_32_INVERSE = emSwappedDouble,
  }
}
