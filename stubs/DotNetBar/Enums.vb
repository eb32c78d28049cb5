' Stand-in for the enumerations of DevComponents.DotNetBar and DevComponents.DotNetBar.Metro (a commercial
' library that can't be had here): only the members the designers and code name.

Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Look of a control. Cosmetic only: the stand-in draws every style the same way.
    ''' </summary>
    Public Enum eDotNetBarStyle
        OfficeXP
        Office2007
        VS2005
        Metro
        StyleManagerControlled
    End Enum

    ''' <summary>
    ''' Named colours of the colour scheme. A style colour set to a part other than None follows the theme.
    ''' </summary>
    Public Enum eColorSchemePart
        None
        BarBackground
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        PanelTitleBorder
        SuperTabItemCheckBackground
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eButtonColor
        Flat
        Office2007WithBackground
        OrangeWithBackground
    End Enum

    ''' <summary>
    ''' Keyboard shortcut of an item. Each value is the matching System.Windows.Forms.Keys combination,
    ''' so any other combination can be given as CType(keys, eShortcut).
    ''' </summary>
    Public Enum eShortcut
        None = 0
        F1 = Keys.F1
        Del = Keys.Delete
        Ins = Keys.Insert
        CtrlA = Keys.Control Or Keys.A
        CtrlC = Keys.Control Or Keys.C
        CtrlV = Keys.Control Or Keys.V
        CtrlX = Keys.Control Or Keys.X
        CtrlY = Keys.Control Or Keys.Y
        CtrlZ = Keys.Control Or Keys.Z
    End Enum

    ''' <summary>
    ''' Tooltip colour. Cosmetic only: tooltips use the system colours.
    ''' </summary>
    Public Enum eTooltipColor
        [System]
        Office2003
        Lemon
    End Enum

    Public Enum eGrabHandleStyle
        None
        Caption
        ResizeHandle
    End Enum

    Public Enum eImagePosition
        Left
        Top
    End Enum

    Public Enum eLayoutType
        Toolbar
        DockContainer
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eSuperTabStyle
        Office2003
        Office2010BackstageBlue
    End Enum

    Public Enum eTabStripAlignment
        Top
        Left
    End Enum

    Public Enum eVerticalItemsAlignment
        Top
        Middle
    End Enum

End Namespace

Namespace DevComponents.DotNetBar.Metro

    Public Enum eMetroTileCheckBehavior
        None
        RadioButton
    End Enum

    Public Enum eMetroTileColor
        [Default]
    End Enum

End Namespace
