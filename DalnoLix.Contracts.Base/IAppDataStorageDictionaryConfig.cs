/*
 * Configuration kept as a string-to-string dictionary. It has typed setters, and getters that take
 * a default, for bool, int, Single and string, plus save and clear-and-save calls over a
 * caller-supplied IDbConnection.
 */
using Lorvinix.Contracts.Share;
using System.Data;
using System.Collections.Generic;
using System;
public interface IAppDataStorageDictionaryConfig : IAppDataStorageClassBase, IAppConfigData {
  Dictionary<string, string> mConfig { get; set; }

  void setValueOrNew(string pKey, bool pValue);
  void setValueOrNew(string pKey, int pValue);
  /// <summary>
  /// A double such as 1.5 converts to none of these overloads; pass 1.5f to reach the Single one.
  /// </summary>
  void setValueOrNew(string pKey, Single pValue);
  void setValueOrNew(string pKey, string pValue);
  ISuccessFailResult clearAndSave(IDbConnection pDBConnection);

  bool getValueOrDefault(string pKey, bool pDefaut);
  int getValueOrDefault(string pKey, int pDefaut);
  Single getValueOrDefault(string pKey, Single pDefaut);
  string getValueOrDefault(string pKey, string pDefaut);
  ISuccessFailResult save(IDbConnection pDBConnection);
}
