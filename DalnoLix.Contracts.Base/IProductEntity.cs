/*
 * Contract for a product record with text fields, integer type and state codes, two decimals and a
 * flag, a Guid, an index and a color string.
 */
using System;

public interface IProductEntity {
  string GoodsDescibe { get; set; }
  string GoodsID { get; set; }
  string GoodsSmallKind { get; set; }
  string GoodsStandard { get; set; }
  int GoodsType { get; set; }
  decimal fTR { get; set; }
  decimal fMol { get; set; }
  bool fUseMolCalcVapour { get; set; }
  Guid fProductGID { get; set; }
  int fProductIndex { get; set; }
  string fShowColor { get; set; }
  int State { get; set; }
}
