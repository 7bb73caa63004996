// Stand-in for the DevComponents UI library: a namespace that a project file imports but whose types
// no file uses; this marker makes the namespace exist.
namespace DevComponents.DotNetBar.Charts { internal static class NamespaceMarker { } }
