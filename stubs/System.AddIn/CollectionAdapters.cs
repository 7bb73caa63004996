// Stand-in for System.AddIn.Pipeline.CollectionAdapters (not in Mono): a list crosses the pipeline as an
// IListContract; items are converted when they are read or written, not copied up front.
using System;
using System.AddIn.Contract;
using System.Collections;
using System.Collections.Generic;

namespace System.AddIn.Pipeline
{
    /// <summary>
    /// Wraps rather than copies: ListContract forwards each call to the view list, converting items
    /// to contracts when read and to views when written or searched, and ContractList does the
    /// reverse over a contract, so Contains, IndexOf and Remove find an item only if the converted
    /// value equals the stored one. ContractList also takes a lifetime token on the contract when
    /// it is built.
    /// </summary>
    public static class CollectionAdapters
    {
        /// <summary>Wraps a list of views as a list contract (Nothing stays Nothing).</summary>
        public static IListContract<TContract> ToIListContract<TView, TContract>(IList<TView> collection,
            Converter<TView, TContract> viewContractAdapter, Converter<TContract, TView> contractViewAdapter)
        {
            if (collection == null) return null;
            return new ListContract<TView, TContract>(collection, viewContractAdapter, contractViewAdapter);
        }

        /// <summary>Wraps a list contract as a list of views (Nothing stays Nothing).</summary>
        public static IList<TView> ToIList<TContract, TView>(IListContract<TContract> collection,
            Converter<TContract, TView> contractViewAdapter, Converter<TView, TContract> viewContractAdapter)
        {
            if (collection == null) return null;
            return new ContractList<TContract, TView>(collection, contractViewAdapter, viewContractAdapter);
        }

        private sealed class ListContract<TView, TContract> : ContractBase, IListContract<TContract>
        {
            private readonly IList<TView> _list;
            private readonly Converter<TView, TContract> _toContract;
            private readonly Converter<TContract, TView> _toView;

            public ListContract(IList<TView> list, Converter<TView, TContract> toContract, Converter<TContract, TView> toView)
            {
                _list = list;
                _toContract = toContract ?? throw new ArgumentNullException(nameof(toContract));
                _toView = toView ?? throw new ArgumentNullException(nameof(toView));
            }

            public int GetCount() => _list.Count;
            public bool GetIsReadOnly() => _list.IsReadOnly;
            public TContract GetItem(int index) => _toContract(_list[index]);
            public void SetItem(int index, TContract value) => _list[index] = _toView(value);
            public void Add(TContract item) => _list.Add(_toView(item));
            public void Clear() => _list.Clear();
            public bool Contains(TContract item) => _list.Contains(_toView(item));
            public int IndexOf(TContract item) => _list.IndexOf(_toView(item));
            public void Insert(int index, TContract item) => _list.Insert(index, _toView(item));
            public bool Remove(TContract item) => _list.Remove(_toView(item));
            public void RemoveAt(int index) => _list.RemoveAt(index);
        }

        private sealed class ContractList<TContract, TView> : IList<TView>
        {
            private readonly IListContract<TContract> _contract;
            private readonly Converter<TContract, TView> _toView;
            private readonly Converter<TView, TContract> _toContract;
            // Keeps a lifetime token on the list contract while this list is in use.
            private readonly ContractHandle _handle;

            public ContractList(IListContract<TContract> contract, Converter<TContract, TView> toView, Converter<TView, TContract> toContract)
            {
                _contract = contract;
                _toView = toView ?? throw new ArgumentNullException(nameof(toView));
                _toContract = toContract ?? throw new ArgumentNullException(nameof(toContract));
                _handle = new ContractHandle(contract);
            }

            public TView this[int index]
            {
                get => _toView(_contract.GetItem(index));
                set => _contract.SetItem(index, _toContract(value));
            }

            public int Count => _contract.GetCount();
            public bool IsReadOnly => _contract.GetIsReadOnly();
            public void Add(TView item) => _contract.Add(_toContract(item));
            public void Clear() => _contract.Clear();
            public bool Contains(TView item) => _contract.Contains(_toContract(item));
            public int IndexOf(TView item) => _contract.IndexOf(_toContract(item));
            public void Insert(int index, TView item) => _contract.Insert(index, _toContract(item));
            public bool Remove(TView item) => _contract.Remove(_toContract(item));
            public void RemoveAt(int index) => _contract.RemoveAt(index);

            public void CopyTo(TView[] array, int arrayIndex)
            {
                if (array == null) throw new ArgumentNullException(nameof(array));
                int count = _contract.GetCount();
                if (arrayIndex < 0 || array.Length - arrayIndex < count) throw new ArgumentOutOfRangeException(nameof(arrayIndex));
                for (int i = 0; i < count; i++) array[arrayIndex + i] = this[i];
            }

            public IEnumerator<TView> GetEnumerator()
            {
                int count = _contract.GetCount();
                for (int i = 0; i < count; i++) yield return this[i];
            }

            IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        }
    }
}
