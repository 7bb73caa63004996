/*
 * Contract for permission checks by right key, as a bool or IYesNoResult, for enabling WinForms
 * controls or DotNetBar buttons, and for adding a module's rights from XML.
 */
using Lorvinix.Contracts.Share;
using System.Windows.Forms;
public interface IRightManager {
  void setControlEnable(Control pControl, bool pIgnoreEnableState = false);
  void setControlEnable(DevComponents.DotNetBar.ButtonItem pControl, bool pIgnoreEnableState = false);
  bool checkPurview(string pRightKey);
  IYesNoResult checkPurviewWR(string pRightKey);
  ISuccessFailResult addModulRightDefine(string pXMLString, string pModuleName);
}
