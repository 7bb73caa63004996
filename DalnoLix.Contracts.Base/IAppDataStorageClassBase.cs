/*
 * Adds a class name and an owner Guid to JSON-renderable configuration data.
 */
using System;

public interface IAppDataStorageClassBase : IAppConfigData {
    string mClassName { get; set; }
    Guid mOwnerGID { get; set; }
  }
