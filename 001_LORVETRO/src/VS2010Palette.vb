' Builds a Krypton custom palette by assigning fixed colours, borders, gradient styles, focus
' flags and one panel image to buttons, context menus, headers, panels, ribbon group areas, tabs
' and ToolStrip renderer colours. All of the work happens once, in the parameterless constructor,
' after the base palette has set up its own state. The class holds no state of its own beyond the
' inherited palette properties, and every value it does not assign keeps whatever the base
' KryptonPalette supplies. Ten button styles receive the same block of normal, pressed and
' tracking settings, so a visual change to one of them usually has to be repeated in all ten to
' keep them alike.
Option Strict On
Option Explicit On
Option Infer Off

Imports ComponentFactory.Krypton.Toolkit
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' A palette object: controls that use it read these values when they paint, so the class has no
''' methods to call after construction.
''' </summary>
Public Class VS2010Palette

    Inherits KryptonPalette

#Region "Identity"
    ''' <summary>
    ''' Every assignment below runs in a fixed order after MyBase.New(), so each one writes onto a
    ''' palette whose storage already exists. No assignment reads a value back, so reordering the
    ''' lines within this constructor does not change the result.
    ''' </summary>
    Public Sub New()
        ' Allow the base class to setup its own state
        MyBase.New()

#Region "Override Items"

        ' Gives the same ColorMap value, white, to the five built-in button spec kinds (close,
        ' context, drop-down, next and previous), so they are all configured alike.
        ButtonSpecs.Close.ColorMap = Color.White
        ButtonSpecs.Context.ColorMap = Color.White
        ButtonSpecs.DropDown.ColorMap = Color.White
        ButtonSpecs.Next.ColorMap = Color.White
        ButtonSpecs.Previous.ColorMap = Color.White

        ' The normal state of this style paints no background. The border is drawn but coloured
        ' transparent, so nothing visible surrounds the button until it is pressed or tracked, and
        ' the text colour of the next lines is the only styling that shows.
        ButtonStyles.ButtonAlternate.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonAlternate.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonAlternate.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonAlternate.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ' The RGB value 0, 100, 200 is a medium blue, used for the short text of all ten button
        ' styles in their normal state.
        ButtonStyles.ButtonAlternate.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ' The pressed background is a two-colour blend from FloralWhite to 255, 235, 180. The same
        ' pair appears in the tracking state, in the context menu highlight and in the ToolStrip
        ' selected-button colour, so hover and press look the same.
        ButtonStyles.ButtonAlternate.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonAlternate.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ' Option Strict On forbids converting an Integer to an enum without an explicit cast, so
        ' the style is written as CType of a literal. The same literal 27 is used for the pressed
        ' and tracking backgrounds of every button style and for the context menu highlight.
        ButtonStyles.ButtonAlternate.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ' The border colour 230, 195, 100 is a darker amber than the background pair above, so the
        ' button edge stays visible against its own fill. The ToolStrip pressed and selected
        ' borders reuse it.
        ButtonStyles.ButtonAlternate.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ' Only the pressed state sets a border colour style. The tracking block below leaves it
        ' unset, so the tracking border uses whatever style the palette inherits.
        ButtonStyles.ButtonAlternate.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonAlternate.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ' Tracking, the hover state, repeats the pressed background and border colours. The only
        ' difference from pressed is the missing border ColorStyle.
        ButtonStyles.ButtonAlternate.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonAlternate.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonAlternate.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonAlternate.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonAlternate.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' Same normal-state block as ButtonAlternate: no background, a transparent border and blue
        ' text.
        ButtonStyles.ButtonBreadCrumb.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonBreadCrumb.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonBreadCrumb.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonBreadCrumb.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonBreadCrumb.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonBreadCrumb.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonBreadCrumb.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonBreadCrumb.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonBreadCrumb.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonBreadCrumb.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonBreadCrumb.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonBreadCrumb.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonBreadCrumb.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonBreadCrumb.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonBreadCrumb.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonBreadCrumb.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonButtonSpec repeats the ButtonAlternate values, so the buttons hosted by button
        ' specs look like the other button styles.
        ButtonStyles.ButtonButtonSpec.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonButtonSpec.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonButtonSpec.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonButtonSpec.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonButtonSpec.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonButtonSpec.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonButtonSpec.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonButtonSpec.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonButtonSpec.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonButtonSpec.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonButtonSpec.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonButtonSpec.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonButtonSpec.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonButtonSpec.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonButtonSpec.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonButtonSpec.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonCluster repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonCluster.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonCluster.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonCluster.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonCluster.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonCluster.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonCluster.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonCluster.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonCluster.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonCluster.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonCluster.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonCluster.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonCluster.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonCluster.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonCluster.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonCluster.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonCluster.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonCommand repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonCommand.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonCommand.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonCommand.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonCommand.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonCommand.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonCommand.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonCommand.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonCommand.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonCommand.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonCommand.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonCommand.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonCommand.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonCommand.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonCommand.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonCommand.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonCommand.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonGallery repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonGallery.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonGallery.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonGallery.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonGallery.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonGallery.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonGallery.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonGallery.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonGallery.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonGallery.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonGallery.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonGallery.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonGallery.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonGallery.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonGallery.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonGallery.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonGallery.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonInputControl repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonInputControl.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonInputControl.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonInputControl.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonInputControl.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonInputControl.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonInputControl.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonInputControl.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonInputControl.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonInputControl.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonInputControl.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonInputControl.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonInputControl.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonInputControl.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonInputControl.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonInputControl.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonInputControl.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonListItem repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonListItem.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonListItem.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonListItem.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonListItem.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonListItem.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonListItem.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonListItem.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonListItem.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonListItem.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonListItem.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonListItem.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonListItem.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonListItem.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonListItem.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonListItem.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonListItem.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonLowProfile repeats the shared normal, pressed and tracking block.
        ButtonStyles.ButtonLowProfile.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonLowProfile.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonLowProfile.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonLowProfile.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonLowProfile.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonLowProfile.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonLowProfile.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonLowProfile.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonLowProfile.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonLowProfile.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonLowProfile.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonLowProfile.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonLowProfile.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonLowProfile.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonLowProfile.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonLowProfile.StateTracking.Border.DrawBorders = PaletteDrawBorders.All

        ' ButtonStandalone is the tenth and last button style given the identical block. Any
        ' change made to the shared look has to be made in each of the ten sections.
        ButtonStyles.ButtonStandalone.StateNormal.Back.Draw = InheritBool.False
        ButtonStyles.ButtonStandalone.StateNormal.Border.Color1 = Color.Transparent
        ButtonStyles.ButtonStandalone.StateNormal.Border.Draw = InheritBool.True
        ButtonStyles.ButtonStandalone.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        ButtonStyles.ButtonStandalone.StateNormal.Content.ShortText.Color1 = Color.FromArgb(0, 100, 200)

        ButtonStyles.ButtonStandalone.StatePressed.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonStandalone.StatePressed.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonStandalone.StatePressed.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonStandalone.StatePressed.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonStandalone.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
        ButtonStyles.ButtonStandalone.StatePressed.Border.DrawBorders = PaletteDrawBorders.All

        ButtonStyles.ButtonStandalone.StateTracking.Back.Color1 = Color.FloralWhite
        ButtonStyles.ButtonStandalone.StateTracking.Back.Color2 = Color.FromArgb(255, 235, 180)
        ButtonStyles.ButtonStandalone.StateTracking.Back.ColorStyle = CType(27, PaletteColorStyle)
        ButtonStyles.ButtonStandalone.StateTracking.Border.Color1 = Color.FromArgb(230, 195, 100)
        ButtonStyles.ButtonStandalone.StateTracking.Border.DrawBorders = PaletteDrawBorders.All


        ' Set on StateCommon rather than on a single state, so every context menu state uses this
        ' highlight: the same FloralWhite to 255, 235, 180 blend, the same literal 27 style and
        ' the same amber border as a hovered button.
        ContextMenu.StateCommon.ItemHighlight.Back.Color1 = Color.FloralWhite
        ContextMenu.StateCommon.ItemHighlight.Back.Color2 = Color.FromArgb(255, 235, 180)
        ContextMenu.StateCommon.ItemHighlight.Back.ColorStyle = CType(27, PaletteColorStyle)
        ContextMenu.StateCommon.ItemHighlight.Border.Color1 = Color.FromArgb(230, 195, 100)
        ContextMenu.StateCommon.ItemHighlight.Border.DrawBorders = PaletteDrawBorders.All

        ' The client border colour 255, 230, 165 is the same light amber that ends the header and
        ' selected-tab gradients, so client areas are outlined in the header colour.
        ControlStyles.ControlClient.StateCommon.Border.Color1 = Color.FromArgb(255, 230, 165)
        ControlStyles.ControlClient.StateCommon.Border.DrawBorders = PaletteDrawBorders.All

        ' Border sides and a rounding of 3 are set on StateCommon, so the disabled and normal
        ' header states below both get rounded, four-sided borders without setting them again.
        HeaderStyles.HeaderCommon.StateCommon.Border.DrawBorders = PaletteDrawBorders.All
        HeaderStyles.HeaderCommon.StateCommon.Border.Rounding = 3

        ' Color1 and Color2 are both 75, 95, 130, so the disabled header fills as a flat slate
        ' blue whatever blend style applies. The white text on the following lines keeps it
        ' readable on that dark fill.
        HeaderStyles.HeaderCommon.StateDisabled.Back.Color1 = Color.FromArgb(75, 95, 130)
        HeaderStyles.HeaderCommon.StateDisabled.Back.Color2 = Color.FromArgb(75, 95, 130)
        HeaderStyles.HeaderCommon.StateDisabled.Border.Draw = InheritBool.True
        HeaderStyles.HeaderCommon.StateDisabled.Border.DrawBorders = PaletteDrawBorders.All
        HeaderStyles.HeaderCommon.StateDisabled.Content.LongText.Color1 = Color.White
        HeaderStyles.HeaderCommon.StateDisabled.Content.ShortText.Color1 = Color.White

        ' The normal header blends from 255, 245, 215 to 255, 230, 165 using literal style 11, the
        ' same style the selected tab uses, so headers and selected tabs shade alike.
        HeaderStyles.HeaderCommon.StateNormal.Back.Color1 = Color.FromArgb(255, 245, 215)
        HeaderStyles.HeaderCommon.StateNormal.Back.Color2 = Color.FromArgb(255, 230, 165)
        HeaderStyles.HeaderCommon.StateNormal.Back.ColorStyle = CType(11, PaletteColorStyle)
        ' Both border colours are transparent, so the four-sided rounded border from StateCommon
        ' is laid out but does not show in the normal state.
        HeaderStyles.HeaderCommon.StateNormal.Border.Color1 = Color.Transparent
        HeaderStyles.HeaderCommon.StateNormal.Border.Color2 = Color.Transparent
        HeaderStyles.HeaderCommon.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        HeaderStyles.HeaderCommon.StateNormal.Content.LongText.Color1 = Color.Black
        HeaderStyles.HeaderCommon.StateNormal.Content.ShortText.Color1 = Color.Black

        ' Panels blend between two dark blues, 40, 60, 90 and 55, 75, 105, with literal style 26.
        ' The PanelPoints resource image is also drawn as part of every panel background.
        PanelStyles.PanelCommon.StateCommon.Color1 = Color.FromArgb(40, 60, 90)
        PanelStyles.PanelCommon.StateCommon.Color2 = Color.FromArgb(55, 75, 105)
        PanelStyles.PanelCommon.StateCommon.ColorStyle = CType(26, PaletteColorStyle)
        PanelStyles.PanelCommon.StateCommon.Image = My.Resources.PanelPoints

        ' The ribbon group area takes five background colours. Colours 1, 3 and 4 are the same
        ' 200, 210, 225, while 2 and 5 are darker variants.
        Ribbon.RibbonGroupArea.StateCommon.BackColor1 = Color.FromArgb(200, 210, 225)
        Ribbon.RibbonGroupArea.StateCommon.BackColor2 = Color.FromArgb(155, 170, 190)
        Ribbon.RibbonGroupArea.StateCommon.BackColor3 = Color.FromArgb(200, 210, 225)
        Ribbon.RibbonGroupArea.StateCommon.BackColor4 = Color.FromArgb(200, 210, 225)
        Ribbon.RibbonGroupArea.StateCommon.BackColor5 = Color.FromArgb(165, 180, 200)

        ' Focus drawing is turned off in OverrideFocus, in StateCommon and again in the selected
        ' and tracking states, so no tab shows a focus rectangle whichever of these settings a
        ' control resolves.
        TabStyles.TabCommon.OverrideFocus.Content.DrawFocus = InheritBool.False

        TabStyles.TabCommon.StateCommon.Content.DrawFocus = InheritBool.False
        ' Unselected tabs draw neither a background nor a border, so only their white text shows
        ' against whatever lies behind them.
        TabStyles.TabCommon.StateNormal.Back.Draw = InheritBool.False
        TabStyles.TabCommon.StateNormal.Border.Draw = InheritBool.False
        TabStyles.TabCommon.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
        TabStyles.TabCommon.StateNormal.Content.ShortText.Color1 = Color.White
        ' The selected tab blends from 255, 250, 225 to 255, 230, 165 with literal style 11.
        TabStyles.TabCommon.StateSelected.Back.Color1 = Color.FromArgb(255, 250, 225)
        TabStyles.TabCommon.StateSelected.Back.Color2 = Color.FromArgb(255, 230, 165)
        TabStyles.TabCommon.StateSelected.Back.ColorStyle = CType(11, PaletteColorStyle)
        TabStyles.TabCommon.StateSelected.Border.Color1 = Color.FromArgb(255, 230, 165)
        TabStyles.TabCommon.StateSelected.Border.Color2 = Color.FromArgb(255, 230, 165)
        TabStyles.TabCommon.StateSelected.Border.Draw = InheritBool.False

        TabStyles.TabCommon.StateSelected.Border.DrawBorders = PaletteDrawBorders.All
        TabStyles.TabCommon.StateSelected.Content.DrawFocus = InheritBool.False
        ' Only the selected state is given a font, at 8.25 points. The normal and tracking tab
        ' states keep the inherited font.
        TabStyles.TabCommon.StateSelected.Content.ShortText.Font = New Font(ToolMenuStatus.Button.ToString(), 8.25!)
        ' Hovered tabs use a grey-to-blue blend, 112, 120, 120 to 80, 95, 115, with literal style
        ' 13, and white text, so a hovered tab sits between the plain unselected tab and the amber
        ' selected tab.
        TabStyles.TabCommon.StateTracking.Back.Color1 = Color.FromArgb(112, 120, 120)
        TabStyles.TabCommon.StateTracking.Back.Color2 = Color.FromArgb(80, 95, 115)
        TabStyles.TabCommon.StateTracking.Back.ColorStyle = CType(13, PaletteColorStyle)
        TabStyles.TabCommon.StateTracking.Border.Color1 = Color.FromArgb(155, 165, 185)

        TabStyles.TabCommon.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
        TabStyles.TabCommon.StateTracking.Content.DrawFocus = InheritBool.False
        TabStyles.TabCommon.StateTracking.Content.ShortText.Color1 = Color.White
#End Region

#Region "ToolStripControls"

        ' From here on the values are the ToolStrip renderer colours. Their checked, pressed and
        ' selected button colours reuse the amber tones of the Krypton button styles above, so
        ' tool strips and Krypton buttons highlight alike.
        ToolMenuStatus.Button.ButtonCheckedGradientEnd = Color.FromArgb(255, 230, 165)
        ToolMenuStatus.Button.ButtonPressedBorder = Color.FromArgb(230, 195, 100)
        ToolMenuStatus.Button.ButtonPressedGradientEnd = Color.FromArgb(255, 230, 165)
        ToolMenuStatus.Button.ButtonSelectedBorder = Color.FromArgb(230, 195, 100)
        ToolMenuStatus.Button.ButtonSelectedGradientEnd = Color.FromArgb(255, 235, 180)
        ToolMenuStatus.Button.CheckPressedBackground = Color.FromArgb(255, 230, 165)
        ToolMenuStatus.Button.OverflowButtonGradientEnd = Color.FromArgb(255, 230, 165)
        ' The menu border 155, 165, 185 matches the hovered tab border.
        ToolMenuStatus.Menu.MenuBorder = Color.FromArgb(155, 165, 185)
        ToolMenuStatus.Menu.MenuItemText = Color.Black
        ' Begin and end are both 175, 185, 205, so the menu strip paints as a flat colour rather
        ' than a gradient.
        ToolMenuStatus.MenuStrip.MenuStripGradientBegin = Color.FromArgb(175, 185, 205)
        ToolMenuStatus.MenuStrip.MenuStripGradientEnd = Color.FromArgb(175, 185, 205)
        ToolMenuStatus.MenuStrip.MenuStripText = Color.Black
        ' The dark separator line has the same colour, 40, 55, 85, as the status strip. The light
        ' half is transparent, so each separator shows as a single line.
        ToolMenuStatus.Separator.SeparatorDark = Color.FromArgb(40, 55, 85)
        ToolMenuStatus.Separator.SeparatorLight = Color.Transparent
        ' Equal begin and end colours make the status strip a flat dark blue, and the white text
        ' on the next line keeps its labels readable.
        ToolMenuStatus.StatusStrip.StatusStripGradientBegin = Color.FromArgb(40, 55, 85)
        ToolMenuStatus.StatusStrip.StatusStripGradientEnd = Color.FromArgb(40, 55, 85)
        ToolMenuStatus.StatusStrip.StatusStripText = Color.White
        ' The tool strip border 200, 210, 225 is the main ribbon group area colour.
        ToolMenuStatus.ToolStrip.ToolStripBorder = Color.FromArgb(200, 210, 225)
        ToolMenuStatus.ToolStrip.ToolStripDropDownBackground = Color.FromArgb(230, 230, 235)
        ' Begin, middle and end are all 190, 200, 215, so tool strips paint flat. The tool strip
        ' panel pair below is likewise equal, at 155, 170, 190.
        ToolMenuStatus.ToolStrip.ToolStripGradientBegin = Color.FromArgb(190, 200, 215)
        ToolMenuStatus.ToolStrip.ToolStripGradientEnd = Color.FromArgb(190, 200, 215)
        ToolMenuStatus.ToolStrip.ToolStripGradientMiddle = Color.FromArgb(190, 200, 215)
        ToolMenuStatus.ToolStrip.ToolStripPanelGradientBegin = Color.FromArgb(155, 170, 190)
        ToolMenuStatus.ToolStrip.ToolStripPanelGradientEnd = Color.FromArgb(155, 170, 190)

#End Region
    End Sub
#End Region


End Class
