/*
 * Contract for looking up product entities by Guid or name and for listing all products or their
 * names.
 */
using System;
using System.Collections.Generic;

namespace DalnoLix {
  public interface IProductManagerBase {
    IProductEntity getProductByGID(Guid pProductGID);
    IProductEntity getProductByName(string pName);
    string getProductNameByGID(Guid pProductGID);

    List<IProductEntity> getProductList();
    List<string> loadProductNameList();
  }
}
