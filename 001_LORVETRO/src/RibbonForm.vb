Imports ComponentFactory.Krypton.Ribbon
Imports ComponentFactory.Krypton.Toolkit
Imports System.Drawing

Public Class RibbonForm
    Inherits KryptonForm
    Public Ribbon As New KryptonRibbon
    Public ContentPanel As New KryptonPanel
    Private StatusStrip As New StatusStrip
    Private StatusStripStatusItem As New ToolStripStatusLabel
    Private StatusStripCopyrightItem As New ToolStripStatusLabel
    ''' <summary>
    ''' Sets the global palette that Krypton controls draw with to the Windows 7 palette.
    ''' </summary>
    Private FTManager As New KryptonManager With {.GlobalPalette = New Windows7Palette, .GlobalPaletteMode = PaletteModeManager.Custom}
    Public Sub New()
        With Ribbon.RibbonAppButton
            .AppButtonBaseColorDark = Color.FromArgb(25, 65, 135)
            .AppButtonBaseColorLight = Color.FromArgb(70, 120, 185)
        End With
        Ribbon.InDesignHelperMode = True
        Ribbon.AllowFormIntegrate = True
        With StatusStrip
            .Dock = DockStyle.Bottom
            .RenderMode = ToolStripRenderMode.ManagerRenderMode
        End With
        With StatusStripStatusItem
            .Text = ""
            .TextAlign = ContentAlignment.MiddleLeft
            .Spring = True
        End With
        With StatusStripCopyrightItem
            .Text = "©" & Now.Year.ToString & " Northwind Labs"
        End With

        With StatusStrip.Items
            .Add(StatusStripStatusItem)
            .Add(StatusStripCopyrightItem)
        End With

        ContentPanel.Dock = DockStyle.Fill

        Width = 800
        Height = 570
        StartPosition = FormStartPosition.CenterScreen
        ' WinForms docks the control added last first. The status strip and the ribbon therefore
        ' claim their edges before the content panel fills what is left.
        Controls.Add(ContentPanel)
        Controls.Add(Ribbon)
        Controls.Add(StatusStrip)
    End Sub
    Private Sub RibbonForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not DesignMode Then
            ' A maximized window keeps its position.
            If Me.WindowState <> FormWindowState.Maximized Then
                ' Centers the window on the working area, for example (1920 − 800) / 2 = 560 for
                ' the default width.
                Left = CInt((My.Computer.Screen.WorkingArea.Width - Width) / 2)
                Top = CInt((My.Computer.Screen.WorkingArea.Height - Height) / 2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts empty, and the spring setting lets this label take the strip's spare width.
    ''' </summary>
    Public Property StatusItemText As String
        Get
            Return StatusStripStatusItem.Text
        End Get
        Set(value As String)
            StatusStripStatusItem.Text = value
        End Set
    End Property
    Public Property CopyrightItemText As String
        Get
            Return StatusStripCopyrightItem.Text
        End Get
        Set(value As String)
            StatusStripCopyrightItem.Text = value
        End Set
    End Property
End Class
