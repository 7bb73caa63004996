// Stand-in for Microsoft.VisualBasic.Compatibility (VB6 support): the members that the project's files
// call — twips/pixels conversion, VB6 Format, list ItemData, and the control-array components.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    /// <summary>VB6 support functions (a standard module, so its members are reached through the namespace).</summary>
    [StandardModule]
    public static class Support
    {
        private static float _dpiX, _dpiY;
        private static readonly ConditionalWeakTable<Control, List<int>> _itemData = new ConditionalWeakTable<Control, List<int>>();

        private static void ReadDpi()
        {
            if (_dpiX > 0) return;
            try
            {
                using (var g = Graphics.FromHwnd(IntPtr.Zero)) { _dpiX = g.DpiX; _dpiY = g.DpiY; }
            }
            catch (Exception) { }
            if (_dpiX <= 0) _dpiX = 96;
            if (_dpiY <= 0) _dpiY = 96;
        }

        /// <summary>Twips across (1440 a logical inch) for a number of pixels.</summary>
        public static double PixelsToTwipsX(double x) { ReadDpi(); return x * 1440.0 / _dpiX; }
        public static double PixelsToTwipsY(double y) { ReadDpi(); return y * 1440.0 / _dpiY; }
        public static double TwipsToPixelsX(double x) { ReadDpi(); return x * _dpiX / 1440.0; }
        public static double TwipsToPixelsY(double y) { ReadDpi(); return y * _dpiY / 1440.0; }

        /// <summary>Formats a value as VB6 Format did (a named or user-defined format).</summary>
        public static string Format(object expression, string style = "", FirstDayOfWeek dayOfWeek = FirstDayOfWeek.Sunday, FirstWeekOfYear weekOfYear = FirstWeekOfYear.Jan1)
        {
            return Strings.Format(expression, style ?? "");
        }

        /// <summary>The number kept with an item of a list box or combo box (0 when none was set).</summary>
        public static int GetItemData(Control listControl, int index)
        {
            CheckIndex(listControl, index);
            var data = _itemData.GetOrCreateValue(listControl);
            return index < data.Count ? data[index] : 0;
        }

        /// <summary>Keeps a number with an item of a list box or combo box.</summary>
        public static void SetItemData(Control listControl, int index, int itemData)
        {
            CheckIndex(listControl, index);
            var data = _itemData.GetOrCreateValue(listControl);
            while (data.Count <= index) data.Add(0);
            data[index] = itemData;
        }

        private static void CheckIndex(Control c, int index)
        {
            int count = c is ListBox lb ? lb.Items.Count : c is ComboBox cb ? cb.Items.Count : throw new ArgumentException("ItemData needs a ListBox or ComboBox.", nameof(c));
            if (index < 0 || index >= count) throw new ArgumentOutOfRangeException(nameof(index));
        }
    }

    /// <summary>A VB6 control array of buttons (created by the designer).</summary>
    public class ButtonArray : Component, ISupportInitialize
    {
        public ButtonArray() { }
        public ButtonArray(IContainer container) : this() { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A VB6 control array of text boxes (created by the designer).</summary>
    public class TextBoxArray : Component, ISupportInitialize
    {
        public TextBoxArray() { }
        public TextBoxArray(IContainer container) : this() { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
