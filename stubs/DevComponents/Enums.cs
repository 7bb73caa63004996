// Stand-in for the DevComponents UI library: the enum types and the members that the project's files name.

namespace DevComponents.AdvTree
{
    public enum eTreeAction { Code, Mouse, Keyboard }
}

namespace DevComponents.DotNetBar
{
    public enum eAlertAnimation { TopToBottom }
    public enum eBallonStyle { Office2007Alert }
    public enum eBarType { Toolbar, StatusBar }
    [System.Flags] public enum eBorderSide { None = 0, Left = 1, Right = 2, Bottom = 8 }
    public enum eBorderType { None, BottomBorder, DashLine, Etched, RaisedInner, SingleLine }
    public enum eButtonColor { Default, BlueWithBackground, Flat, Magenta, Office2007WithBackground, Orange, OrangeWithBackground }
    public enum eButtonImageListSelection { NotSet }
    public enum eButtonStyle { Default, ImageAndText }
    public enum eButtonTextAlignment { Left }
    public enum eCheckBoxStyle { CheckBox, RadioButton }
    public enum eCircularProgressType { Donut }
    public enum eColorSchemePart { None, BarBackground, BarBackground2, BarCaptionBackground2, BarDockedBackground, BarDockedBackground2, BarDockedBorder, BarDockedText, ButtonMouseOverBackground, ButtonMouseOverBackground2, ButtonMouseOverBorder, ButtonMouseOverText, ButtonPressedBackground, ButtonPressedBackground2, ButtonPressedBorder, ButtonPressedText, ItemBackground, ItemBorder, ItemCheckedBackground, ItemDesignTimeBorder, ItemPressedBackground, ItemPressedBackground2, ItemPressedBorder, ItemPressedText, ItemSeparator, ItemText, MenuBackground, PanelBackground, PanelBackground2, PanelBorder, PanelText }
    public enum eCornerType { Square, Rounded, Rectangular }
    public enum eDockSide { None, Top, Document }
    public enum eDotNetBarStyle { Metro, Office2003, Office2007, Office2010, OfficeMobile2014, OfficeXP, StyleManager, StyleManagerControlled, VS2005, VS2010 }
    public enum eEventSource { Code, ImplicitChange, Keyboard, Mouse }
    public enum eGrabHandleStyle { Caption, ResizeHandle }
    public enum eGradientType { Radial }
    public enum eHorizontalItemsAlignment { Center, Right }
    public enum eHotTrackingStyle { Color, Image }
    public enum eImagePosition { Left, Top }
    public enum eItemAlignment { Center, Far }
    public enum eLayoutType { Toolbar, DockContainer }
    public enum eMenuVisibility { VisibleAlways }
    public enum eNotificationMarkPosition { BottomLeft, TopLeft }
    public enum eOrientation { Horizontal, Vertical }
    public enum ePopupType { ToolBar }
    public enum eShortcut { AltDown, CtrlA, CtrlC, CtrlV, CtrlX, CtrlY, CtrlZ, Del, F1, F2, Ins }
    public enum eSliderLabelPosition { Bottom, Right }
    public enum eSplitterStyle { Mozilla, Office2007, Office2010, Style2007 }
    public enum eStyle { Metro }
    public enum eStyleBorderType { None, Dotted, Etched, Solid }
    public enum eStyleTextAlignment { Center, Far, Near }
    public enum eSuperTabStyle { Office2010BackstageBlue }
    public enum eSymbolSet { Material }
    public enum eTooltipColor { Default, Lemon }
    public enum eTabItemColor { DarkYellowFade }
    public enum eTabLayoutType { FixedWithNavigationBox, ScrollNoButtons }
    public enum eTabStripAlignment { Top, Bottom, Left }
    public enum eTabStripStyle { Metro, Office2007Document }
    public enum eToastGlowColor { None, Green, Orange, Red }
    public enum eToastPosition { BottomRight }
    public enum eVerticalItemsAlignment { Middle }
}

namespace DevComponents.DotNetBar.Metro
{
    public enum eMetroTileColor { Default }
}

namespace DevComponents.DotNetBar.SuperGrid
{
    public enum ColumnAutoSizeMode { NotSet, AllCells, Fill }
    public enum GridLines { Both, None }
    public enum SelectionGranularity { Row }
}


namespace DevComponents.Editors
{
    public enum eDateTimePickerFormat { Short, Long, Time, Custom }
    public enum eHorizontalAlignment { Left, Right, Center }
}

namespace DevComponents.Instrumentation
{
    public enum BulbStyle { Default, Flask }
    public enum DisplayPlacement { Center, Far, Near }
    public enum GaugeFrameStyle { ThreeD }
    public enum GaugeMarkerStyle { Rectangle, None, Default, Bar45, Circle, Diamond, HorizontalLine, Line, Pentagon, Star7, Text, Triangle, Triangle1, TriangleFixed }
    public enum GaugeTickMarkOverlap { None, Allow, ReplaceNone, Shared }
    public enum GradientFillType { None, Angle, Center, HorizontalCenter, Linear1, Linear270, StartToEnd, VerticalCenter }
    public enum NeedlePointerCapStyle { None, Flat, Style1 }
    public enum NeedlePointerStyle { DoublePointed, Style1, Style6, Style7, Style9 }
    public enum NumericIndicatorStyle { Digital7Segment, rN_Segments }
    public enum PointerOrigin { BottomLeft, End, North, Outside }
    public enum PointerStyle { Needle, Bar, Thermometer }
    public enum StateIndicatorStyle { Rectangular, rS_RoundRect }
    public enum TextAlignment { Center, LeftCenter, MiddleCenter, MiddleLeft }
}
