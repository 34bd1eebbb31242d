' Stand-in for the Krypton Toolkit and Ribbon (ComponentFactory.Krypton.*), which no registry here serves.
' Each control inherits the Windows Forms control it resembles and does its work through it;
' palette values are kept as set and not rendered.
Namespace ComponentFactory.Krypton.Toolkit

    Public Enum LabelStyle
        NormalPanel
        TitlePanel
        ItalicPanel
    End Enum

    Public Enum KryptonLinkBehavior
        AlwaysUnderline
        HoverUnderline
        NeverUnderline
    End Enum

    Public Enum PaletteModeManager
        ProfessionalSystem
        Custom
    End Enum

    Public Enum PaletteBackStyle
        PanelClient
        PanelCustom
        PanelCustom1
        InputControlStandalone
        HeaderSecondary
    End Enum

    ''' <summary>Text and image that a control shows: they are the control's own Text and Image.</summary>
    Public Class KryptonValues
        Private ReadOnly Owner As Object

        Public Sub New(Owner As Object)
            Me.Owner = Owner
        End Sub

        Public Property Text As String
            Get
                Return Owner.Text
            End Get
            Set(value As String)
                Owner.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Owner.Image
            End Get
            Set(value As Image)
                Owner.Image = value
            End Set
        End Property
    End Class

    Public Class KryptonLabel
        Inherits Label
        Public ReadOnly Property Values As KryptonValues
        Public Property LabelStyle As LabelStyle
        Public Property StateCommon As New PaletteState
        Public Property StateNormal As New PaletteState

        Public Sub New()
            Values = New KryptonValues(Me)
            AutoSize = True
        End Sub
    End Class

    Public Class KryptonLinkLabel
        Inherits KryptonLabel
        Public Event LinkClicked As EventHandler
        Public Property LinkBehavior As KryptonLinkBehavior
        Public Property OverrideNotVisited As New PaletteState

        ''' <summary>
        ''' LinkBehavior and the palette states are kept as set only: the text is always blue and
        ''' never underlined, whereas Krypton underlines the link as LinkBehavior says.
        ''' </summary>
        Public Sub New()
            ForeColor = Color.Blue
            Cursor = Cursors.Hand
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Public Class KryptonButton
        Inherits Button
        Public ReadOnly Property Values As KryptonValues

        Public Sub New()
            Values = New KryptonValues(Me)
        End Sub
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox
        Public ReadOnly Property Values As KryptonValues

        Public Sub New()
            Values = New KryptonValues(Me)
        End Sub
    End Class

    Public Class KryptonTextBox
        Inherits TextBox
        Public Property StateCommon As New PaletteState
        Public ReadOnly Property ButtonSpecs As New List(Of ButtonSpecAny)
    End Class

    Public Class KryptonRichTextBox
        Inherits RichTextBox
    End Class

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonTrackBar
        Inherits TrackBar
        Public Property BackStyle As PaletteBackStyle
        Public Property DrawBackground As Boolean
    End Class

    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Property PanelBackStyle As PaletteBackStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonForm
        Inherits Form
    End Class

    Public Class ButtonSpecAny
        Inherits Component
        Public Property Image As Image
    End Class

    ''' <summary>A button that opens its KryptonContextMenu below itself when clicked.</summary>
    Public Class KryptonDropButton
        Inherits Button
        Public ReadOnly Property Values As KryptonValues
        Public Property KryptonContextMenu As KryptonContextMenu
        Public Property Splitter As Boolean = True

        Public Sub New()
            Values = New KryptonValues(Me)
        End Sub

        ''' <summary>
        ''' Any click opens the menu and Splitter is ignored; in Krypton, with Splitter set, only a
        ''' click on the drop arrow opens the menu and a click on the rest of the button raises
        ''' Click alone.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If KryptonContextMenu IsNot Nothing Then KryptonContextMenu.Show(Me)
        End Sub
    End Class

    Public Class KryptonContextMenu
        Inherits Component
        Public ReadOnly Property Items As New List(Of KryptonContextMenuItems)

        Public Sub Show(Owner As Control)
            Dim Strip As New ContextMenuStrip
            For Each Group As KryptonContextMenuItems In Items
                Strip.Items.AddRange(Group.Items.ToArray())
            Next
            Strip.Show(Owner, New Point(0, Owner.Height))
        End Sub
    End Class

    Public Class KryptonContextMenuItems
        Public ReadOnly Property Items As New List(Of KryptonContextMenuItem)
    End Class

    ''' <summary>A menu entry; its Click fires when it is chosen.</summary>
    Public Class KryptonContextMenuItem
        Inherits ToolStripMenuItem
    End Class

    Public Class KryptonManager
        Inherits Component
        Public Property GlobalPalette As KryptonPalette
        Public Property GlobalPaletteMode As PaletteModeManager

        Public Sub New()
        End Sub

        Public Sub New(Container As IContainer)
            Container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace ComponentFactory.Krypton.Ribbon

    Public Class RibbonAppButton
        Public Property AppButtonBaseColorDark As Color
        Public Property AppButtonBaseColorLight As Color
    End Class

    ''' <summary>The ribbon: a strip docked at the top of its form.</summary>
    Public Class KryptonRibbon
        Inherits Panel
        Public ReadOnly Property RibbonAppButton As New RibbonAppButton
        Public Property InDesignHelperMode As Boolean
        Public Property AllowFormIntegrate As Boolean

        Public Sub New()
            Dock = DockStyle.Top
            Height = 115
        End Sub
    End Class

End Namespace
