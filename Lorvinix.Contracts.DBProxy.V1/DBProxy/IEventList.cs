/*
 * Declares list operations over items of T, which must have a public parameterless constructor,
 * with addNotEvent beside Add and a predicate overload of RemoveAll.
 */
using System;
using System.Collections.Generic;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 没有定义事件
    /// </summary>
    /// <typeparam name="T"></typeparam>
    public interface IEventList<T> where T : new()
    {
        void Add(T pItem);

        void addNotEvent(T pItem);

        void AddRange(IEnumerable<T> pList);

        void Clear();

        void Remove(T pItem);

        void RemoveAll();

        void RemoveAll(Predicate<T> pMatch);

        void RemoveAt(int pIndex);
    }
}
