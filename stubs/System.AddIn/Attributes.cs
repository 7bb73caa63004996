// Stand-in for System.AddIn (not in Mono): the attributes that mark the segments of an add-in pipeline.
// AddInStore looks for them when it scans the pipeline and add-in folders.
using System;

namespace System.AddIn
{
    /// <summary>Marks an add-in class; Name, Version, Publisher and Description end up on its AddInToken.</summary>
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false, Inherited = false)]
    public sealed class AddInAttribute : Attribute
    {
        public AddInAttribute(string name) { Name = name; }
        public string Name { get; }
        public string Version { get; set; }
        public string Publisher { get; set; }
        public string Description { get; set; }
    }
}

namespace System.AddIn.Pipeline
{
    /// <summary>Marks a contract interface (it must derive from IContract), in the pipeline's Contracts folder.</summary>
    [AttributeUsage(AttributeTargets.Interface, AllowMultiple = false, Inherited = false)]
    public sealed class AddInContractAttribute : Attribute { }

    /// <summary>Marks the add-in view (the type the add-in implements), in the AddInViews folder.</summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface, AllowMultiple = false, Inherited = false)]
    public sealed class AddInBaseAttribute : Attribute { }

    /// <summary>Marks an add-in-side adapter (add-in view to contract), in the AddInSideAdapters folder.</summary>
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false, Inherited = false)]
    public sealed class AddInAdapterAttribute : Attribute { }

    /// <summary>Marks a host-side adapter (contract to host view), in the HostSideAdapters folder.</summary>
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false, Inherited = false)]
    public sealed class HostAdapterAttribute : Attribute { }
}
