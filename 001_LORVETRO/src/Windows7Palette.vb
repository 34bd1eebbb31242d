' Builds a custom Krypton palette whose constructor writes a fixed set of colours, colour styles
' and border flags onto the palette's own button, context-menu, panel, ribbon and tool-strip
' entries, and does nothing else. Eight button styles get a warm orange-gold scheme for their
' pressed, checked and hovered states, and five of them also get a pale blue resting face. The
' context menu, ribbon tabs and tool-strip buttons reuse the same hover and pressed colours so
' that every control highlights alike. Panels, the menu strip, the status strip and the tool
' strips share one pale blue tone, (220,230,245). Anything the constructor leaves unset keeps the
' default that the Krypton palette resolves from its base palette.
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Ribbon

''' <summary>
''' Inheriting KryptonPalette lets an instance be given to Krypton controls as their palette. The
''' class adds no members, so all drawing comes from the base class reading the values stored by the
''' constructor.
''' </summary>
Public Class Windows7Palette
	Inherits KryptonPalette

	''' <summary>
	''' Every assignment targets a different property and each is set only once, so the order of the
	''' blocks does not matter. The values live on this instance's own style objects, so changing
	''' one palette object after construction does not affect another.
	''' </summary>
	Public Sub New()
		' generic buttons =========================================================================
		' (NOT the App button)

		' non standard button styles ==============================================================

		' AlternateButtonStyle ====================
		With ButtonStyles.ButtonAlternate
			' FromArgb with three arguments gives a fully opaque colour (alpha 255). The
			' checked-normal face is a two-colour fill running from this light orange to the
			' deeper orange on the next line.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			' Colour styles are written as numeric casts to PaletteColorStyle. Across the button
			' blocks, the checked-normal and plain pressed faces use 34, checked-pressed and
			' checked-tracking use 46, plain tracking uses 33, resting faces use 32 and every
			' border uses 2. Keep the number when copying a state, because the same colours are
			' paired with different styles.
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			' Each border sets only Color1. No border in this file supplies a Color2, so if a
			' border style reads a second colour, that colour comes from the inherited default.
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			' DrawBorders is repeated on every bordered state instead of being set once on
			' StateCommon. In these blocks StateCommon only ever receives a back colour and style.
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			' Checked-pressed runs from this orange toward a pale yellow. It is the same pair as
			' plain pressed further down; only the colour style differs, 46 here against 34 there.
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			' The dark gold border (195,155,40) marks the pressed and checked states, while plain
			' hover uses the brighter (255,185,0). A checked button therefore keeps its darker
			' edge while the pointer is over it.
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			' Checked-tracking sets only Color1. Any second colour its style 46 may read is
			' inherited rather than taken from this block, unlike checked-pressed, which supplies
			' both colours with the same style.
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			' StateCommon is the shared fallback for states that set nothing of their own, such as
			' disabled, which this constructor never touches. Here it carries only the pale blue
			' back colour (225,235,245) with style 32.
			.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateCommon.Back.ColorStyle = CType(32, PaletteColorStyle)
			' StateNormal repeats the StateCommon back values exactly, so the resting face and the
			' fallback face agree. Changing one without the other lets them diverge.
			.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateNormal.Back.ColorStyle = CType(32, PaletteColorStyle)
			' The resting border is a muted blue-grey (175,190,215), set apart from the gold
			' borders of the active states.
			.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
			.StateNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
			' Plain pressed reuses the checked-pressed pair (245,185,85) to (240,240,180), but
			' with style 34, the same style as checked-normal.
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			' Hover uses a single light orange (255,205,105) with style 33 and the bright gold
			' border. The context-menu highlight below copies these exact values.
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			' (255,185,0) is the hover accent for the whole palette: it reappears on menu items,
			' ribbon tabs and tool-strip buttons.
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' BreadCrumbButtonStyle ===================
		With ButtonStyles.ButtonBreadCrumb
			' The bread-crumb block is value for value the same as the alternate block. A change
			' meant for every full button style must be repeated here and in the ButtonSpec,
			' Cluster and Standalone blocks.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateCommon.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateNormal.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
			.StateNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' ButtonSpec ==============================
		With ButtonStyles.ButtonButtonSpec
			' The ButtonSpec style gets the same full set again, identical to the alternate and
			' bread-crumb blocks.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateCommon.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateNormal.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
			.StateNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' ClusterButtonStyle ======================
		With ButtonStyles.ButtonCluster
			' The cluster style is another full copy of the alternate block, including the pale
			' blue resting face.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateCommon.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateNormal.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
			.StateNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' InputControl ============================
		With ButtonStyles.ButtonInputControl
			' The input-control style starts at checked-pressed. It sets no checked-normal, common
			' or normal values, so its resting and checked-resting faces keep their inherited
			' look, while pressing and hovering take the shared orange scheme.
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			' These four states carry the same values as the matching states in the full blocks
			' above.
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' ListItem ================================
		With ButtonStyles.ButtonListItem
			' List items do set the checked-normal face, so a checked item turns orange. Like
			' input controls, they leave StateCommon and StateNormal alone, so unchecked items
			' keep the inherited resting look.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' LowProfile ==============================
		With ButtonStyles.ButtonLowProfile
			' Low-profile buttons set the same five states as list items and likewise keep their
			' inherited resting face and border.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' Standalone ==============================
		With ButtonStyles.ButtonStandalone
			' Standalone buttons get the full set, identical to the alternate block, with the pale
			' blue face and blue-grey border at rest.
			.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
			.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
			.StateCheckedNormal.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StateCheckedPressed.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedPressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedPressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateCheckedTracking.Back.ColorStyle = CType(46, PaletteColorStyle)
			.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StateCheckedTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateCheckedTracking.Border.DrawBorders = PaletteDrawBorders.All
			.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateCommon.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
			.StateNormal.Back.ColorStyle = CType(32, PaletteColorStyle)
			.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
			.StateNormal.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateNormal.Border.DrawBorders = PaletteDrawBorders.All
			.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
			.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
			.StatePressed.Back.ColorStyle = CType(34, PaletteColorStyle)
			.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
			.StatePressed.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StatePressed.Border.DrawBorders = PaletteDrawBorders.All
			.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.StateTracking.Back.ColorStyle = CType(33, PaletteColorStyle)
			.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.StateTracking.Border.ColorStyle = CType(2, PaletteColorStyle)
			.StateTracking.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' **********************************************************************************
		' Context Menu
		' **********************************************************************************
		With ContextMenu.StateHighlight.ItemHighlight
			' The highlighted menu item copies the button hover state exactly: a light orange back
			' with style 33, and a bright gold border drawn on all edges. Hovering a menu item
			' therefore looks like hovering a button.
			.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
			.Back.ColorStyle = CType(33, PaletteColorStyle)
			.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
			.Border.ColorStyle = CType(2, PaletteColorStyle)
			.Border.DrawBorders = PaletteDrawBorders.All
		End With

		' **********************************************************************************
		' Various Ribbon elements
		' **********************************************************************************
		ControlStyles.ControlRibbon.StateCommon.Border.DrawBorders = PaletteDrawBorders.All

		' =============================================================================================
		' Panels
		' =============================================================================================

		' ==========================
		' PaletteBasePanelStyle.PanelAlternate 
		' ==========================
		PanelStyles.PanelAlternate.StateCommon.Color1 = System.Drawing.Color.FromArgb(200, 205, 225)
		' PanelAlternate fades from a greyer blue (200,205,225) toward a lighter blue. No colour
		' style is set for it, so the way the two colours are combined is the inherited one.
		PanelStyles.PanelAlternate.StateCommon.Color2 = System.Drawing.Color.FromArgb(220, 230, 240)

		' ==========================
		' PaletteBasePanelStyle.PanelCommon 
		' ==========================
		PanelStyles.PanelCommon.StateCommon.Color1 = System.Drawing.Color.FromArgb(220, 230, 245)
		' Color1 and Color2 are equal, so any blend between them yields the single tone
		' (220,230,245). The menu strip, the tool-strip panels and the gradient ends below use the
		' same tone.
		PanelStyles.PanelCommon.StateCommon.Color2 = System.Drawing.Color.FromArgb(220, 230, 245)
		' PanelCommon is the only panel style here that is given an explicit colour style, and it
		' is again written as a raw number.
		PanelStyles.PanelCommon.StateCommon.ColorStyle = CType(13, PaletteColorStyle)

		' ***************************************************
		' Ribbon のコントロールボタンの設定
		' ***************************************************

		' Ribbon Application Button
		' -------------------------------------------
		Ribbon.RibbonAppButton.StateNormal.BackColor1 = System.Drawing.Color.Red

		' ***************************************************
		' Ribbon Application Menu
		' ***************************************************
		Ribbon.RibbonAppMenuOuter.BackColor1 = System.Drawing.Color.FromArgb(250, 255, 255)
		' The outer frame of the application menu steps from near-white through light blues.
		' BackColor2 and BackColor4 are equal, and BackColor3 is the shared panel tone
		' (220,230,245).
		Ribbon.RibbonAppMenuOuter.BackColor2 = System.Drawing.Color.FromArgb(230, 240, 250)
		Ribbon.RibbonAppMenuOuter.BackColor3 = System.Drawing.Color.FromArgb(220, 230, 245)
		Ribbon.RibbonAppMenuOuter.BackColor4 = System.Drawing.Color.FromArgb(230, 240, 250)

		' ***************************************************
		' Ribbon タブの設定
		' ***************************************************

		' checked normal
		Ribbon.RibbonTab.StateCheckedNormal.BackColor1 = System.Drawing.Color.FromArgb(185, 200, 220)
		' The selected tab uses blue-grey (185,200,220) in its first colour slot and the same
		' near-white (250,255,255) in slots two to four.
		Ribbon.RibbonTab.StateCheckedNormal.BackColor2 = System.Drawing.Color.FromArgb(250, 255, 255)
		Ribbon.RibbonTab.StateCheckedNormal.BackColor3 = System.Drawing.Color.FromArgb(250, 255, 255)
		Ribbon.RibbonTab.StateCheckedNormal.BackColor4 = System.Drawing.Color.FromArgb(250, 255, 255)
		' checked tracking
		Ribbon.RibbonTab.StateCheckedTracking.BackColor5 = System.Drawing.Color.FromArgb(255, 185, 0)
		' tracking
		Ribbon.RibbonTab.StateTracking.BackColor1 = System.Drawing.Color.FromArgb(255, 185, 0)
		' Hovered tabs take the bright gold (255,185,0) in slot one, over near-white and pale blue
		' fills. The checked-tracking line above changes only slot five, to the same gold, and
		' leaves the other slots inherited.
		Ribbon.RibbonTab.StateTracking.BackColor2 = System.Drawing.Color.FromArgb(255, 255, 250)
		Ribbon.RibbonTab.StateTracking.BackColor3 = System.Drawing.Color.FromArgb(235, 240, 250)
		Ribbon.RibbonTab.StateTracking.BackColor4 = System.Drawing.Color.FromArgb(235, 240, 250)

		' ToolStrip Button ----------------------------------------------------------------------------
		With ToolMenuStatus.Button
			' The tool-strip pressed border matches the dark gold pressed border of the Krypton
			' button styles. The pressed gradient sets its middle and end colours but not its
			' begin colour, which keeps the inherited value.
			.ButtonPressedBorder = System.Drawing.Color.FromArgb(195, 155, 40)
			.ButtonPressedGradientEnd = System.Drawing.Color.FromArgb(245, 190, 90)
			.ButtonPressedGradientMiddle = System.Drawing.Color.FromArgb(240, 200, 145)
			' The selected border is the same bright gold as the button hover border, so hovered
			' tool-strip buttons match the Krypton buttons and menu items.
			.ButtonSelectedBorder = System.Drawing.Color.FromArgb(255, 185, 0)
			.ButtonSelectedGradientBegin = System.Drawing.Color.FromArgb(255, 250, 245)
			' AntiqueWhite is a named system colour. It ends the hover gradient, which begins
			' near-white (255,250,245) and passes through a pale yellow middle.
			.ButtonSelectedGradientEnd = System.Drawing.Color.AntiqueWhite
			.ButtonSelectedGradientMiddle = System.Drawing.Color.FromArgb(255, 250, 170)

		End With

		' ToolStrip MenuStrip  ------------------------------------------------------------------------
		With ToolMenuStatus.MenuStrip
			' Begin and end are equal, so the menu strip is a flat fill of the shared panel tone.
			.MenuStripGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
			.MenuStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)

		End With

		' ToolStrip StatusStrip -----------------------------------------------------------------------
		With ToolMenuStatus.StatusStrip
			' The status strip shades from almost white down to the shared panel tone, the same
			' pair the tool strip uses below.
			.StatusStripGradientBegin = System.Drawing.Color.FromArgb(250, 250, 255)
			.StatusStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)

		End With

		' ToolStrip  ----------------------------------------------------------------------------------
		With ToolMenuStatus.ToolStrip
			' Begin and end are equal, so the content area of a tool-strip container is a flat
			' fill of the shared tone.
			.ToolStripContentPanelGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
			.ToolStripContentPanelGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)

			' The tool strip itself shades from near-white (250,250,255) to the shared tone,
			' matching the status strip.
			.ToolStripGradientBegin = System.Drawing.Color.FromArgb(250, 250, 255)
			.ToolStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)

			' Tool-strip panels are flat too, so these areas show the same single colour as the
			' menu strip and the content panel.
			.ToolStripPanelGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
			.ToolStripPanelGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
		End With

	End Sub

End Class
