' Stand-in for the Krypton Toolkit's palette (ComponentFactory.Krypton.Toolkit.KryptonPalette): the sections
' and values that the project's palettes and designers set, kept as set; nothing is rendered from them.
Namespace ComponentFactory.Krypton.Toolkit

    ''' <summary>
    ''' Only Inherit and Solid exist here, while Krypton's PaletteColorStyle also offers gradient
    ''' styles such as Linear, so only these two values can be set or compared.
    ''' </summary>
    Public Enum PaletteColorStyle
        Inherit = -1
        Solid = 0
    End Enum

    ''' <summary>
    ''' Krypton's PaletteDrawBorders also has an Inherit member at -1, which is the default of its
    ''' palette borders; that member is missing here, so a DrawBorders left unset reads as None (0),
    ''' where in Krypton it would read as Inherit.
    ''' </summary>
    <Flags>
    Public Enum PaletteDrawBorders
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
        All = 15
    End Enum

    Public Enum InheritBool
        Inherit
        [True]
        [False]
    End Enum

    Public Class PaletteText
        Public Property Color1 As Color
        Public Property Font As Font
    End Class

    Public Class PaletteFill
        Public Property Color1 As Color
        Public Property Color2 As Color
        Public Property ColorStyle As PaletteColorStyle = PaletteColorStyle.Inherit
        Public Property Draw As InheritBool
        Public Property DrawBorders As PaletteDrawBorders
        Public Property Rounding As Integer
    End Class

    Public Class PaletteContent
        Public Property ShortText As New PaletteText
        Public Property LongText As New PaletteText
        Public Property Color1 As Color
        Public Property Padding As Padding
        Public Property DrawFocus As InheritBool
    End Class

    Public Class PaletteItem
        Public Property Back As New PaletteFill
        Public Property Border As New PaletteFill
    End Class

    Public Class PaletteState
        Inherits PaletteItem
        Public Property Content As New PaletteContent
        Public Property ShortText As New PaletteText
        Public Property LongText As New PaletteText
        Public Property ItemHighlight As New PaletteItem
        Public Property Color1 As Color
        Public Property Color2 As Color
        Public Property ColorStyle As PaletteColorStyle = PaletteColorStyle.Inherit
        Public Property Image As Image
        Public Property BackColor1 As Color
        Public Property BackColor2 As Color
        Public Property BackColor3 As Color
        Public Property BackColor4 As Color
        Public Property BackColor5 As Color
    End Class

    Public Class PaletteStyle
        Inherits PaletteState
        Public Property ColorMap As Color
        Public Property StateCommon As New PaletteState
        Public Property StateNormal As New PaletteState
        Public Property StateDisabled As New PaletteState
        Public Property StateTracking As New PaletteState
        Public Property StatePressed As New PaletteState
        Public Property StateSelected As New PaletteState
        Public Property StateHighlight As New PaletteState
        Public Property StateCheckedNormal As New PaletteState
        Public Property StateCheckedTracking As New PaletteState
        Public Property StateCheckedPressed As New PaletteState
        Public Property OverrideFocus As New PaletteState
    End Class

    Public Class PaletteButtonStyles
        Public Property ButtonAlternate As New PaletteStyle
        Public Property ButtonBreadCrumb As New PaletteStyle
        Public Property ButtonButtonSpec As New PaletteStyle
        Public Property ButtonCluster As New PaletteStyle
        Public Property ButtonCommand As New PaletteStyle
        Public Property ButtonGallery As New PaletteStyle
        Public Property ButtonInputControl As New PaletteStyle
        Public Property ButtonListItem As New PaletteStyle
        Public Property ButtonLowProfile As New PaletteStyle
        Public Property ButtonStandalone As New PaletteStyle
    End Class

    Public Class PaletteButtonSpecs
        Public Property Close As New PaletteStyle
        Public Property Context As New PaletteStyle
        Public Property DropDown As New PaletteStyle
        Public Property [Next] As New PaletteStyle
        Public Property Previous As New PaletteStyle
    End Class

    Public Class PaletteControlStyles
        Public Property ControlClient As New PaletteStyle
        Public Property ControlRibbon As New PaletteStyle
    End Class

    Public Class PaletteHeaderStyles
        Public Property HeaderCommon As New PaletteStyle
    End Class

    Public Class PalettePanelStyles
        Public Property PanelAlternate As New PaletteStyle
        Public Property PanelCommon As New PaletteStyle
    End Class

    Public Class PaletteTabStyles
        Public Property TabCommon As New PaletteStyle
    End Class

    Public Class PaletteRibbon
        Public Property RibbonAppButton As New PaletteStyle
        Public Property RibbonAppMenuOuter As New PaletteStyle
        Public Property RibbonGroupArea As New PaletteStyle
        Public Property RibbonTab As New PaletteStyle
    End Class

    ''' <summary>The colours of tool, menu and status strips.</summary>
    Public Class PaletteStripColors
        Public Property ButtonCheckedGradientEnd As Color
        Public Property ButtonPressedBorder As Color
        Public Property ButtonPressedGradientEnd As Color
        Public Property ButtonPressedGradientMiddle As Color
        Public Property ButtonSelectedBorder As Color
        Public Property ButtonSelectedGradientBegin As Color
        Public Property ButtonSelectedGradientEnd As Color
        Public Property ButtonSelectedGradientMiddle As Color
        Public Property CheckPressedBackground As Color
        Public Property OverflowButtonGradientEnd As Color
        Public Property MenuBorder As Color
        Public Property MenuItemText As Color
        Public Property MenuStripGradientBegin As Color
        Public Property MenuStripGradientEnd As Color
        Public Property MenuStripText As Color
        Public Property SeparatorDark As Color
        Public Property SeparatorLight As Color
        Public Property StatusStripGradientBegin As Color
        Public Property StatusStripGradientEnd As Color
        Public Property StatusStripText As Color
        Public Property ToolStripBorder As Color
        Public Property ToolStripContentPanelGradientBegin As Color
        Public Property ToolStripContentPanelGradientEnd As Color
        Public Property ToolStripDropDownBackground As Color
        Public Property ToolStripGradientBegin As Color
        Public Property ToolStripGradientEnd As Color
        Public Property ToolStripGradientMiddle As Color
        Public Property ToolStripPanelGradientBegin As Color
        Public Property ToolStripPanelGradientEnd As Color
    End Class

    Public Class PaletteToolMenuStatus
        Public Property Button As New PaletteStripColors
        Public Property Menu As New PaletteStripColors
        Public Property MenuStrip As New PaletteStripColors
        Public Property Separator As New PaletteStripColors
        Public Property StatusStrip As New PaletteStripColors
        Public Property ToolStrip As New PaletteStripColors
    End Class

    Public Class KryptonPalette
        Inherits Component
        Public Property ButtonStyles As New PaletteButtonStyles
        Public Property ButtonSpecs As New PaletteButtonSpecs
        Public Property ControlStyles As New PaletteControlStyles
        Public Property HeaderStyles As New PaletteHeaderStyles
        Public Property PanelStyles As New PalettePanelStyles
        Public Property TabStyles As New PaletteTabStyles
        Public Property ContextMenu As New PaletteStyle
        Public Property Ribbon As New PaletteRibbon
        Public Property ToolMenuStatus As New PaletteToolMenuStatus
    End Class

End Namespace
