// Stand-in for System.AddIn (not in Mono). The version lies above the .NET Framework's System.AddIn
// 4.0.0.0, so the SDK's reference conflict check picks this assembly over the framework's reference
// assembly of the same name.
using System.Reflection;

[assembly: AssemblyVersion("4.0.1.0")]
[assembly: AssemblyFileVersion("4.0.1.0")]
