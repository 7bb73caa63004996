// Stand-in for System.AddIn.Contract (not in Mono): the base contract and the list contract that
// the pipeline's contracts and adapters use.
using System;

namespace System.AddIn.Contract
{
    /// <summary>Base of every contract: the lifetime tokens a ContractHandle takes and gives back.</summary>
    public interface IContract
    {
        int AcquireLifetimeToken();
        void RevokeLifetimeToken(int token);
    }

    /// <summary>A list handed across the pipeline; built by CollectionAdapters.ToIListContract.</summary>
    public interface IListContract<T> : IContract
    {
        int GetCount();
        bool GetIsReadOnly();
        T GetItem(int index);
        void SetItem(int index, T value);
        void Add(T item);
        void Clear();
        bool Contains(T item);
        int IndexOf(T item);
        void Insert(int index, T item);
        bool Remove(T item);
        void RemoveAt(int index);
    }
}
