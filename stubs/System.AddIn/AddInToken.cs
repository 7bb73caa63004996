// Stand-in for System.AddIn.Hosting.AddInToken, AddInController and AddInSecurityLevel (not in Mono).
// Activate builds the pipeline in the host's own AppDomain: the add-in, wrapped by the add-in-side
// adapter (add-in view -> contract), wrapped by the host-side adapter (contract -> host view).
using System;
using System.AddIn.Contract;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.ExceptionServices;

namespace System.AddIn.Hosting
{
    /// <summary>Trust asked for on activation; kept with the add-in (it runs in the host's AppDomain).</summary>
    public enum AddInSecurityLevel
    {
        FullTrust = 2,
    }

    /// <summary>One add-in and the pipeline that connects it to the host view it was found for.</summary>
    public sealed class AddInToken
    {
        private readonly Segment _addIn, _addInView, _addInAdapter, _contract, _hostAdapter;

        internal AddInToken(Segment addIn, Segment addInView, Segment addInAdapter, Segment contract, Segment hostAdapter)
        {
            _addIn = addIn;
            _addInView = addInView;
            _addInAdapter = addInAdapter;
            _contract = contract;
            _hostAdapter = hostAdapter;
        }

        internal string ChainKey => string.Join("\n", _addIn.File, _addIn.TypeName, _addInView.Key, _addInAdapter.Key, _contract.Key, _hostAdapter.Key);

        public string Name => _addIn.Name;
        public string Version => _addIn.Version;
        public string Publisher => _addIn.Publisher;
        public string Description => _addIn.Description;
        public string AddInFullName => _addIn.TypeName;
        public AssemblyName AssemblyName => new AssemblyName(_addIn.AssemblyFullName);

        /// <summary>Creates the add-in and its adapters and returns the host view.</summary>
        public T Activate<T>(AddInSecurityLevel trustLevel)
        {
            SegmentLoader.AddProbeFolder(System.IO.Path.GetDirectoryName(_addIn.File));
            Type contractType = TypeOf(_contract);
            Type viewType = TypeOf(_addInView);
            Type addInAdapterType = TypeOf(_addInAdapter);
            Type hostAdapterType = TypeOf(_hostAdapter);
            Type addInType = TypeOf(_addIn);

            object addIn = Create(addInType, Type.EmptyTypes, new object[0]);
            var contract = (IContract)Create(addInAdapterType, new[] { viewType }, new[] { addIn });
            object hostView = Create(hostAdapterType, new[] { contractType }, new object[] { contract });
            if (!(hostView is T))
                throw new InvalidCastException(hostAdapterType.FullName + " is no " + typeof(T).FullName + ".");
            AddInController.Register(hostView, new AddInController(this, trustLevel, addIn, contract, hostView));
            return (T)hostView;
        }

        private static Type TypeOf(Segment segment) => SegmentLoader.Load(segment.File).GetType(segment.TypeName, true);

        private static object Create(Type type, Type[] argumentTypes, object[] arguments)
        {
            ConstructorInfo constructor = type.GetConstructor(argumentTypes);
            if (constructor == null)
                throw new MissingMethodException(type.FullName + " has no public constructor for the pipeline.");
            try
            {
                return constructor.Invoke(arguments);
            }
            catch (TargetInvocationException ex) when (ex.InnerException != null)
            {
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw();
                throw;
            }
        }
    }

    /// <summary>The pipeline behind one activated host view.</summary>
    public sealed class AddInController
    {
        private static readonly ConditionalWeakTable<object, AddInController> Controllers = new ConditionalWeakTable<object, AddInController>();

        private readonly AddInToken _token;
        private readonly AddInSecurityLevel _trustLevel;
        private readonly object _addIn;
        private readonly IContract _contract;
        private readonly object _hostView;
        private bool _shutDown;

        internal AddInController(AddInToken token, AddInSecurityLevel trustLevel, object addIn, IContract contract, object hostView)
        {
            _token = token;
            _trustLevel = trustLevel;
            _addIn = addIn;
            _contract = contract;
            _hostView = hostView;
        }

        internal static void Register(object hostView, AddInController controller) => Controllers.Add(hostView, controller);

        public static AddInController GetAddInController(object addInView)
        {
            if (addInView == null) throw new ArgumentNullException(nameof(addInView));
            if (!Controllers.TryGetValue(addInView, out AddInController controller))
                throw new ArgumentException("The object is not the host view of an active add-in.", nameof(addInView));
            return controller;
        }

        /// <summary>Disposes the host-side adapter, the add-in-side adapter and the add-in, and forgets the view.</summary>
        public void Shutdown()
        {
            if (_shutDown) return;
            _shutDown = true;
            Controllers.Remove(_hostView);
            (_hostView as IDisposable)?.Dispose();
            (_contract as IDisposable)?.Dispose();
            (_addIn as IDisposable)?.Dispose();
        }
    }
}
