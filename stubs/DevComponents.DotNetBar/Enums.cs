// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// Only the enum members the LorraVik code uses. A value of 0 that has no name means "not set".
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eBallonStyle { Alert = 1 }

    public enum eBorderSide { Bottom = 8 }

    public enum eBorderType { None = 0, SingleLine = 1, Etched = 2 }

    // The numbers matter for one caller: Controls/SF4_Button.vb:96 sets CType(3, eButtonColor),
    // the orange look that the designer gives most of the project's buttons.
    public enum eButtonColor { Office2007WithBackground = 0, BlueWithBackground = 1, OrangeWithBackground = 3 }

    public enum eButtonStyle { ImageAndText = 1 }

    public enum eColorSchemePart
    {
        BarBackground = 1, BarBackground2, BarDockedBorder, ItemText,
        PanelBackColor, PanelBackColor2, PanelBackground, PanelBackground2, PanelBorder, PanelText
    }

    public enum eCornerType { Rounded = 1 }

    public enum eDotNetBarStyle { OfficeXP = 0, Office2003 = 1, VS2005 = 2, Office2007 = 3 }

    public enum eHorizontalItemsAlignment { Right = 1, Far = 2 }

    public enum eHotTrackingStyle { Image = 1 }

    public enum eImagePosition { Top = 1, Bottom = 2 }

    // 0 (the default) lays the bar's items out as a toolbar.
    public enum eLayoutType { DockContainer = 1 }

    public enum eMenuVisibility { VisibleAlways = 1 }

    public enum eOrientation { Horizontal = 0, Vertical = 1 }

    public enum ePersonalizedMenus { Both = 3 }

    public enum eRibbonTabColor { Green = 1 }

    public enum eRibbonTabGroupColor { Green = 1 }

    public enum eShortcut
    {
        F1 = Keys.F1,
        Del = Keys.Delete,
        Ins = Keys.Insert,
        CtrlA = Keys.Control | Keys.A,
        CtrlC = Keys.Control | Keys.C,
        CtrlN = Keys.Control | Keys.N,
        CtrlV = Keys.Control | Keys.V,
        CtrlX = Keys.Control | Keys.X,
        CtrlY = Keys.Control | Keys.Y,
        CtrlZ = Keys.Control | Keys.Z
    }

    public enum eStyleBackgroundImage { TopLeft = 1 }

    public enum eStyleBorderType { Solid = 1, Etched = 2 }

    public enum eStyleTextAlignment { Near = 0, Center = 1 }

    public enum eTabStripAlignment { Top = 1 }

    public enum eTooltipColor { Lemon = 1, Lime = 2 }
}
