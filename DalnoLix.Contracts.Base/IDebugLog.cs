/*
 * Contract for diagnostic logging: errors by application or database error code, errors by sender
 * with optional source data, trace and debug text tagged with a class, and "often" variants that
 * take a key for repeated errors.
 */
using System;

public interface IDebugLog {
  void writerSimpleError(string pErrorInfo);
  void writerErrorUseAppErrorCode(string pErrorCode, Exception pExp);
  void writerErrorUseAppErrorCode(string pErrorCode, Exception pExp, object _sourceData);
  void writerErrorUseDBErrorCode(string pErrorCode, Exception pExp);
  void writerErrorUseDBErrorCode(string pErrorCode, Exception pExp, object _sourceData);

  void writerError(object sender, Exception exp);
  void writerError(object sender, Exception exp, object _sourceData);
  void writerError(object sender, string pErrorInfo, object pSourceData);
  void writerDebugError(object sender, Exception exp, object _sourceData);
  /// <summary>
  /// pShowTitle defaults to empty, so callers may omit it; the default used comes from the
  /// signature the caller compiles against.
  /// </summary>
  void writerAlsoShowError(object sender, Exception exp, object _sourceData, string pShowTitle = "");
  void writerTrace(String pMessage, string pClass);
  void writerLongTrace(String pMessage, string pClass);

  void writerDebug(String _debugMessage);
  void writerDebug(String _debugMessage, string pClass);

  void writeOftenError(object sender, Exception exp, object _sourceData, string pOftenErrorKey);
  void writeOftenError(string pErrorInfo, string pOftenErrorKey);
  void writeOftenErrorWithErrCode(string pErrorCode, Exception exp, object _sourceData, string pOftenErrorKey);
}
