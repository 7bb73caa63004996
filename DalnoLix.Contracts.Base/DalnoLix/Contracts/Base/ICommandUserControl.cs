using Lorvinix.Contracts.Share;
using System;

using DevComponents.DotNetBar;

namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// 带有命令以及针对命令 使用委托方法/事件处理器 相关的接口
  /// </summary>
  public interface ICommandUserControl {
    /// <summary>
    /// 动态绑定指定的Command
    /// </summary>
    ISuccessFailResult BindingCommand(Command pCommand);
     
    /// <summary>
    /// 动态绑定委托方法：PS，不绑定拥有的Command.Excute的事件
    /// </summary>
    ISuccessFailResult BindingDelegate(string pName, EventHandler pDelegate);

    /// <summary>
    /// 以命令码获取 Command实例对象
    /// </summary>
    /// <param name="pCommandName"></param>
    /// <returns>成功返回Command，否则返回失败结果</returns>
    ISuccessFailResult<Command> getCommand(string pCommandName);
    /// <summary>
    /// Counterpart of getCommand for delegates bound by name through BindingDelegate; failure comes
    /// back as a result, not as null.
    /// </summary>
    ISuccessFailResult<EventHandler> getDelegate(string pDelegateName);
  }
}
