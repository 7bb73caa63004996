/*
 * Contract for services shared by modules: culture name, operation and debug logs, app-setting and
 * property managers, and error helpers that log and may also show a message box. It also registers
 * and opens option views by class name or type.
 */
using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base {
  public interface IContractBase {
    /// <summary>
    /// 当前文化 Culture名称，一般在配置文件中读取，以支持多语言化(国际化)
    /// </summary>
    string currentCultureName { get; set; }
    IOperationLog mOperationLog { get; }
    IDebugLog mDebugLog { get; }
    IAppConfigProxy getAppSetting();
    IGlobalProperty getPropertyManager();
    void saveLogAndMsgbox(string pErrCode, Exception pEx, string pAdditionalMsg);
    void saveLogAndMsgbox(string pErrCode, string pAdditionalMsg);
    ISuccessFailResult<T> createExceptionResultAndLog<T>(string pErrCode, Exception pEx, string pAdditionalMsg);
    ISuccessFailResult createExceptionResultAndLog(string pErrCode, Exception pEx, string pAdditionalMsg);
    ISuccessFailResult createExceptionResultAndLogAndMsgbox(string pErrCode, Exception pEx, string pAdditionalMsg);

    /// <summary>
    /// The Often variants take an extra key in pOftenKey, like the key taken by IDebugLog's
    /// writeOftenError overloads.
    /// </summary>
    ISuccessFailResult<T> createExceptionResultAndOftenLog<T>(string pErrCode, Exception pEx, string pAdditionalMsg, string pOftenKey);

    ISuccessFailResult createExceptionResultAndOftenLog(string pErrCode, Exception pEx, string pAdditionalMsg, string pOftenKey);

    void registerOptionConfigType(Type pOptionConfigType);

    void registerOptionConfigType(string pOptionClass, Type pOptionConfigType);

    void openOptionView();
    void openOptionView(string pOptionClass);
    void openOptionView(Type pType);
    /// <summary>
    /// A call with a single Type binds to openOptionView(Type), not to this one, because C# prefers
    /// the non-expanded form over params.
    /// </summary>
    void openOptionView(params Type[] pTypes);

  }
}
