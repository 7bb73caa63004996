// Stand-in for the DevComponents value editors (and the property grid): the ISupportInitialize that forms' designers call on
// them (BeginInit/EndInit around their settings). The stand-in applies each setting at once; a number
// editor raises no ValueChanged for the values the designer sets between the two.
using System.ComponentModel;

namespace DevComponents.Editors
{
    public abstract partial class NumericInputBase : ISupportInitialize
    {
        internal bool _initializing;
        public void BeginInit() { _initializing = true; }
        public void EndInit() { _initializing = false; }
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    public partial class DateTimeInput : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevComponents.Editors
{
    public partial class IpAddressInput : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevComponents.DotNetBar
{
    public partial class AdvPropertyGrid : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}
