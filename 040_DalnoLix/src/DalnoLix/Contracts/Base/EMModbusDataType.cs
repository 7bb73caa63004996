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
    emSwappedDouble = emDouble << 3  //双浮点，字节顺序反序
  }
}
