// Stand-in for System.AddIn.Pipeline.ContractBase and ContractHandle (not in Mono). The add-in runs in
// the host's AppDomain, so a lifetime token only records who still holds the contract.
using System;
using System.AddIn.Contract;
using System.Collections.Generic;

namespace System.AddIn.Pipeline
{
    /// <summary>Base class of the adapters that implement a contract: hands out and takes back lifetime tokens.</summary>
    public class ContractBase : IContract
    {
        private readonly List<int> _tokens = new List<int>();
        private int _lastToken;

        public virtual int AcquireLifetimeToken()
        {
            lock (_tokens)
            {
                _lastToken++;
                _tokens.Add(_lastToken);
                return _lastToken;
            }
        }

        public virtual void RevokeLifetimeToken(int token)
        {
            lock (_tokens)
            {
                if (!_tokens.Remove(token))
                    throw new InvalidOperationException("The lifetime token " + token + " was not handed out by this contract or was revoked already.");
            }
        }
    }

    /// <summary>Holds a lifetime token on a contract from construction until Dispose.</summary>
    public class ContractHandle : IDisposable
    {
        private IContract _contract;
        private readonly int _token;

        public ContractHandle(IContract contract)
        {
            if (contract == null) throw new ArgumentNullException(nameof(contract));
            _contract = contract;
            _token = contract.AcquireLifetimeToken();
        }

        public IContract Contract => _contract;

        public void Dispose()
        {
            if (_contract == null) return;
            _contract.RevokeLifetimeToken(_token);
            _contract = null;
        }
    }
}
