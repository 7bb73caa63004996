// Stand-in for the DevComponents UI library: style objects. Their values are kept; the controls use the
// colours, borders and text alignment that a plain drawing can show and ignore the rest.
using System;
using System.ComponentModel;
using System.Drawing;

namespace DevComponents.DotNetBar
{
    /// <summary>The style of an element (background, border, text colour and alignment, padding).</summary>
    [ToolboxItem(false), DesignTimeVisible(false)]
    public partial class ElementStyle : Component
    {
        public ElementStyle() { }
        public ElementStyle(Color backColor) { BackColor = backColor; }


        public string Name { get; set; }
        public string Description { get; set; }
        public string Class { get; set; } = "";
        public Color BackColor { get; set; } = Color.Empty;
        public Color BackColor2 { get; set; } = Color.Empty;
        public int BackColorGradientAngle { get; set; }
        public Color TextColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
        public eStyleBorderType Border { get; set; }
        public int BorderWidth { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public eStyleBorderType BorderLeft { get; set; }
        public eStyleBorderType BorderRight { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        /// <summary>
        /// These are stored only. No panel here rounds its corners from CornerType or
        /// CornerDiameter, as the library's renderer does.
        /// </summary>
        public eCornerType CornerType { get; set; }
        public int CornerDiameter { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eStyleTextAlignment TextLineAlignment { get; set; } = eStyleTextAlignment.Center;
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }
        public Font Font { get; set; }
        public bool WordWrap { get; set; }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        /// <summary>The default style of a selected cell.</summary>
        public static ElementStyle GetDefaultSelectedCellStyle()
        {
            return new ElementStyle { Name = "SelectedCell", BackColor = SystemColors.Highlight, TextColor = SystemColors.HighlightText };
        }

        /// <summary>The default style of a disabled cell.</summary>
        public static ElementStyle GetDefaultDisabledCellStyle()
        {
            return new ElementStyle { Name = "DisabledCell", TextColor = SystemColors.GrayText };
        }

        internal static StringAlignment ToAlignment(eStyleTextAlignment a)
        {
            return a == eStyleTextAlignment.Center ? StringAlignment.Center : a == eStyleTextAlignment.Far ? StringAlignment.Far : StringAlignment.Near;
        }
    }

    /// <summary>A colour that may come from the colour scheme.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class ColorEx
    {
        public Color Color { get; set; } = Color.Empty;
        /// <summary>
        /// Stored only. PanelEx reads just Color, so a scheme part is never looked up and Alpha is
        /// never applied, unlike the library, which takes the colour from the scheme when a part is
        /// set.
        /// </summary>
        public eColorSchemePart ColorSchemePart { get; set; }
        public int Alpha { get; set; } = 255;
    }

    /// <summary>The style of a PanelEx (background colours, border, text colour and alignment).</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public partial class ItemStyle
    {
        public ColorEx BackColor1 { get; } = new ColorEx();
        public ColorEx BackColor2 { get; } = new ColorEx();
        public ColorEx ForeColor { get; } = new ColorEx();
        public ColorEx BorderColor { get; } = new ColorEx();
        public int GradientAngle { get; set; }
        public eBorderType Border { get; set; }
        public int BorderWidth { get; set; } = 1;
        public eBorderSide BorderSide { get; set; }
        public StringAlignment Alignment { get; set; }
        public StringAlignment LineAlignment { get; set; } = StringAlignment.Center;
        public eCornerType CornerType { get; set; }
        public int CornerDiameter { get; set; }
        public bool WordWrap { get; set; }
        public Image BackgroundImage { get; set; }
        public Font Font { get; set; }
    }
}
