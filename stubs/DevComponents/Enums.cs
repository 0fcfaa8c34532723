// Stand-in for DevComponents DotNetBar: the enums RenleLor names, written from RenleLor's callers.
using System;
using K = System.Windows.Forms.Keys;

namespace DevComponents.DotNetBar
{
    public enum eStyleBackgroundImage { Stretch }
    public enum eStyleBorderType { None, Solid }
    public enum eStyleTextAlignment { Near, Center, Far }
    public enum eCornerType { Inherit, Square, Rounded }
    public enum eColorSchemePart { None, BarBackground, BarBackground2, BarDockedBorder, ItemBackground, ItemBackground2, ItemBorder, ItemPressedBackground, ItemPressedBackground2, ItemPressedBorder, ItemPressedBorderLight, ItemPressedText, ItemText, PanelBackground, PanelBackground2, PanelBorder, PanelText }
    public enum eStyle { Office2010Black, Office2007Blue, Office2007Black, Office2007Silver, Office2007VistaGlass }
    public enum eBackgroundImagePosition { Left }
    public enum eBarType { Toolbar, StatusBar }
    [Flags] public enum eBorderSide { None = 0, Left = 1, Right = 2, Top = 4, Bottom = 8 }
    public enum eBorderType { None, SingleLine, RaisedInner }
    public enum eButtonColor { Office2007WithBackground, Blue, BlueWithBackground, Flat, Magenta, MagentaWithBackground, OrangeWithBackground }
    public enum eButtonStyle { Default, ImageAndText }
    public enum eCheckBoxStyle { CheckBox, RadioButton }
    public enum eCollapseDirection { BottomToTop, TopToBottom }
    public enum eDockSide { None, Left }
    public enum eDotNetBarStyle { VS2005, Office2007, Office2010, Metro, StyleManagerControlled }
    public enum eGrabHandleStyle { None, ResizeHandle }
    public enum eHorizontalItemsAlignment { Left, Far }
    public enum eHotTrackingStyle { Default, Underline }
    public enum eImagePosition { Left, Top }
    public enum eItemAlignment { Near, Far }
    public enum eMenuVisibility { VisibleIfRecentlyUsed, VisibleAlways }
    public enum eOrientation { Horizontal, Vertical }
    public enum ePopupSide { Default, Left }
    public enum eSliderLabelPosition { Left }
    public enum eSplitterStyle { Office2007 }
    public enum eTabLayoutType { FixedWithNavigationBox }
    public enum eTabStripAlignment { Top, Left, Right }
    public enum eTabStripStyle { Office2007, Office2007Dock, Office2007Document, Metro }
    public enum eTooltipColor { Default, System }
    public enum eWatermarkBehavior { HideOnFocus, HideNonEmpty }

    // Values are the key combinations, so the program's arithmetic on Keys values maps to a shortcut.
    public enum eShortcut
    {
        None = 0,
        F1 = K.F1, F2 = K.F2, F3 = K.F3, F4 = K.F4, F5 = K.F5, F7 = K.F7, F10 = K.F10, F11 = K.F11, F12 = K.F12,
        Ctrl0 = K.Control | K.D0, Ctrl1 = K.Control | K.D1, Ctrl2 = K.Control | K.D2, Ctrl3 = K.Control | K.D3,
        CtrlA = K.Control | K.A, CtrlE = K.Control | K.E, CtrlF = K.Control | K.F, CtrlN = K.Control | K.N, CtrlO = K.Control | K.O,
        CtrlDel = K.Control | K.Delete, CtrlDown = K.Control | K.Down, CtrlRight = K.Control | K.Right, ShiftDel = K.Shift | K.Delete
    }
}

namespace DevComponents.DotNetBar.Rendering
{
    public enum eOffice2007ColorScheme { Blue, Black, Silver, VistaGlass }
}
