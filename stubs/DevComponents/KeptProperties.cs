// Stand-in for the DevComponents UI library: properties that the project's designer files set and that
// only style (colours, borders, spacing, symbols...). Each keeps its value and does nothing more.
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public partial class AdvPropertyGrid
    {
        public Color GridLinesColor { get; set; }
    }
    public partial class BalloonTip
    {
        public global::DevComponents.DotNetBar.eAlertAnimation AlertAnimation { get; set; }
    }
    public partial class Bar
    {
        public bool AlwaysDisplayDockTab { get; set; }
        public bool AntiAlias { get; set; }
        public bool CanAutoHide { get; set; }
        public bool CanCustomize { get; set; }
        public bool CanDockBottom { get; set; }
        public bool CanDockDocument { get; set; }
        public bool CanDockLeft { get; set; }
        public bool CanDockRight { get; set; }
        public bool CanDockTop { get; set; }
        public bool CanUndock { get; set; }
        public global::DevComponents.DotNetBar.eDockSide DockSide { get; set; }
        public global::DevComponents.DotNetBar.eTabStripAlignment DockTabAlignment { get; set; }
        public bool DockTabCloseButtonVisible { get; set; }
        public global::DevComponents.DotNetBar.eBorderType DockedBorderStyle { get; set; }
        public ImageList Images { get; set; }
        public bool IsMaximized { get; set; }
        public int ItemSpacing { get; set; }
        public bool RoundCorners { get; set; }
        public Color SingleLineColor { get; set; }
        public bool TabNavigation { get; set; }
    }
    public partial class BaseItem
    {
        public bool AutoCollapseOnClick { get; set; }
        public bool CanCustomize { get; set; }
        public bool GlobalItem { get; set; }
        public global::DevComponents.DotNetBar.eItemAlignment ItemAlignment { get; set; }
        public global::DevComponents.DotNetBar.eMenuVisibility MenuVisibility { get; set; }
        public bool RecentlyUsed { get; set; }
        public bool Stretch { get; set; }
    }
    public partial class ButtonItem
    {
        public global::DevComponents.DotNetBar.eButtonStyle ButtonStyle { get; set; }
        public global::DevComponents.DotNetBar.eButtonColor ColorTable { get; set; }
        public bool FontBold { get; set; }
        public global::DevComponents.DotNetBar.eHotTrackingStyle HotTrackingStyle { get; set; }
        /// <summary>
        /// An unset ImageIndex reads 0 in this stub, while DotNetBar's ButtonItem starts at -1,
        /// meaning no image from the list, so code that reads it without setting it first sees a
        /// different value.
        /// </summary>
        public int ImageIndex { get; set; }
        public global::DevComponents.DotNetBar.eButtonImageListSelection ImageListSizeSelection { get; set; }
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }
        public Font PopupFont { get; set; }
        public global::DevComponents.DotNetBar.ePopupType PopupType { get; set; }
        public int PopupWidth { get; set; }
        public int SubItemsExpandWidth { get; set; }
        public string Symbol { get; set; }
        public global::DevComponents.DotNetBar.eSymbolSet SymbolSet { get; set; }
        public float SymbolSize { get; set; }
    }
    public partial class ButtonX
    {
        public global::DevComponents.DotNetBar.eButtonTextAlignment TextAlignment { get; set; }
    }
    public partial class CheckBoxItem
    {
        public bool TextVisible { get; set; }
    }
    public partial class ComboBoxItem
    {
        public bool AlwaysShowCaption { get; set; }
        public Color WatermarkColor { get; set; }
        public string WatermarkText { get; set; }
    }
    public partial class DockContainerItem
    {
        public global::DevComponents.DotNetBar.eTabItemColor PredefinedTabColor { get; set; }
    }
    public partial class DockSite
    {
        public bool OptimizeLayoutRedraw { get; set; }
    }
    public partial class DotNetBarManager
    {
        public global::DevComponents.DotNetBar.DockSite FillDockSite { get; set; }
        public bool HideMdiSystemMenu { get; set; }
        public bool MdiSystemItemVisible { get; set; }
    }
    public partial class ElementStyle
    {
        public global::DevComponents.DotNetBar.eColorSchemePart BackColor2SchemePart { get; set; }
        public global::DevComponents.DotNetBar.eGradientType BackColorGradientType { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart BackColorSchemePart { get; set; }
        public Color BorderBottomColor { get; set; }
        public Color BorderColorLight { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart BorderColorSchemePart { get; set; }
        public Color BorderLeftColor { get; set; }
        public Color BorderRightColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart BorderTopColorSchemePart { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart TextColorSchemePart { get; set; }
        public Color TextShadowColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart TextShadowColorSchemePart { get; set; }
        public Point TextShadowOffset { get; set; }
    }
    public partial class ExpandableSplitter
    {
        public Color BackColor2 { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart BackColor2SchemePart { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart BackColorSchemePart { get; set; }
        public Color ExpandFillColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart ExpandFillColorSchemePart { get; set; }
        public Color ExpandLineColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart ExpandLineColorSchemePart { get; set; }
        public Color GripDarkColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart GripDarkColorSchemePart { get; set; }
        public Color GripLightColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart GripLightColorSchemePart { get; set; }
        public Color HotBackColor { get; set; }
        public Color HotBackColor2 { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotBackColor2SchemePart { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotBackColorSchemePart { get; set; }
        public Color HotExpandFillColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotExpandFillColorSchemePart { get; set; }
        public Color HotExpandLineColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotExpandLineColorSchemePart { get; set; }
        public Color HotGripDarkColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotGripDarkColorSchemePart { get; set; }
        public Color HotGripLightColor { get; set; }
        public global::DevComponents.DotNetBar.eColorSchemePart HotGripLightColorSchemePart { get; set; }
    }
    public partial class GalleryContainer
    {
        public Size DefaultSize { get; set; }
        public bool EnableGalleryPopup { get; set; }
        public bool PopupUsesStandardScrollbars { get; set; }
    }
    public partial class ItemContainer
    {
        public bool CanCustomize { get; set; }
    }
    public partial class ItemPanel
    {
        public bool FitButtonsToContainerWidth { get; set; }
        public global::DevComponents.DotNetBar.eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public ImageList Images { get; set; }
        public int ItemSpacing { get; set; }
        public bool ReserveLeftSpace { get; set; }
        public bool ResizeItemsToFit { get; set; }
    }
    public partial class ItemStyle
    {
        public int MarginLeft { get; set; }
    }
    public partial class LabelItem
    {
        public global::DevComponents.DotNetBar.eBorderSide BorderSide { get; set; }
        public global::DevComponents.DotNetBar.eBorderType BorderType { get; set; }
        public int PaddingBottom { get; set; }
        public int PaddingTop { get; set; }
        public Color SingleLineColor { get; set; }
    }
    public partial class LabelX
    {
        public global::DevComponents.DotNetBar.eDotNetBarStyle Style { get; set; }
    }
    public partial class ProgressBarItem
    {
        public Color ChunkColor { get; set; }
        public Color ChunkColor2 { get; set; }
        public float ChunkGradientAngle { get; set; }
    }
    public partial class RibbonBar
    {
        public bool AutoScroll { get; set; }
        public global::DevComponents.DotNetBar.eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public ImageList Images { get; set; }
        public int ItemSpacing { get; set; }
        public global::DevComponents.DotNetBar.eVerticalItemsAlignment VerticalItemAlignment { get; set; }
    }
    public partial class RibbonControl
    {
        public Font DefaultGroupFont { get; set; }
    }
    public partial class SuperTooltip
    {
        public bool CheckTooltipPosition { get; set; }
    }
    public partial class SwitchButtonItem
    {
        public int ButtonHeight { get; set; }
        public int ButtonWidth { get; set; }
        public int SwitchWidth { get; set; }
        public Color TextColor { get; set; }
        public Color SwitchBackColor { get; set; }
    }
    public partial class TextBoxItem
    {
        public Color WatermarkColor { get; set; }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    public partial class CheckBoxX
    {
        public Color TextColor { get; set; }
    }
    public partial class Slider
    {
        public string DecreaseTooltip { get; set; }
        public string IncreaseTooltip { get; set; }
    }
}

namespace DevComponents.DotNetBar.Metro
{
    public partial class MetroTileItem
    {
        public Point NotificationMarkOffset { get; set; }
        public string Symbol { get; set; }
    }
}

namespace DevComponents.DotNetBar.SuperGrid
{
    public partial class GridPanel
    {
        public bool MultiSelect { get; set; }
    }
}

namespace DevComponents.Editors
{
    public partial class IpAddressInput
    {
        public global::DevComponents.DotNetBar.eDotNetBarStyle Style { get; set; }
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    public partial class DateTimeInput
    {
        public global::DevComponents.Editors.DateTimeAdv.eDateTimeSelectorVisibility DateTimeSelectorVisibility { get; set; }
        public global::DevComponents.DotNetBar.eDotNetBarStyle Style { get; set; }
        public global::DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat TimeSelectorTimeFormat { get; set; }
    }
    public partial class MonthCalendarAdv
    {
    }
}
