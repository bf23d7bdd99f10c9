' Stand-in for the DevComponents DotNetBar suite, which can't be had: the enums the designers set.
' Only the members the program names; all of them are plain styling values.
Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' This enum has just three members numbered from zero, while the DotNetBar enum has many more
    ''' styles, so their integer values differ.
    ''' </summary>
    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2007
        Office2010
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBorder
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    <Flags>
    Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
        All = Left Or Right Or Top Or Bottom
    End Enum

    Public Enum eButtonColor
        Flat
        BlueWithBackground
        Magenta
        OrangeWithBackground
    End Enum

    Public Enum eButtonTextAlignment
        Center
        Left
        Right
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eShortcut
        None
        AltDown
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

    Public Enum eTabLayoutType
        FixedWithNavigationBox
        SingleLineFit
    End Enum

End Namespace

Namespace DevComponents.DotNetBar.Metro

    Public Enum eMetroTileColor
        Orange
        LightGreen
        Green
    End Enum

End Namespace
