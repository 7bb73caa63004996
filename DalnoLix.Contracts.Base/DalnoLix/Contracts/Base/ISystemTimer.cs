/*
 * Declares a matching pair of bind and unbind methods, each taking an EventHandler, for the
 * over-minute events.
 */
using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 系统计时器
    /// </summary>
    public interface  ISystemTimer
    {
        void bindOverMinuteEvents(EventHandler pEvent);

        void unbindOverMinuteEvents(EventHandler pEvent);
    }
}
