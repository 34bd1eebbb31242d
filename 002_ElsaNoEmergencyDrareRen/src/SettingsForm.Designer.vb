<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonButton2 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonComboBox1 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonCheckBox1 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonTrackBar1 = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonComboBox2 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonComboBox3 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonCheckBox2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonComboBox4 = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonManager1 = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.Windows7Palette1 = New LORVETRO.Windows7Palette()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel1.Controls.Add(Me.PictureBox1)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.HeaderSecondary
        Me.KryptonPanel1.Size = New System.Drawing.Size(634, 50)
        Me.KryptonPanel1.TabIndex = 1
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.TitlePanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(50, 11)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(130, 29)
        Me.KryptonLabel1.TabIndex = 1
        Me.KryptonLabel1.Values.Text = "Einstellungen"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(12, 65)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(446, 20)
        Me.KryptonLabel2.TabIndex = 2
        Me.KryptonLabel2.Values.Image = CType(resources.GetObject("KryptonLabel2.Values.Image"), System.Drawing.Image)
        Me.KryptonLabel2.Values.Text = "Hier können sie verschiedene Einstellungen eingeben und anpassen."
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Location = New System.Drawing.Point(532, 415)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(90, 25)
        Me.KryptonButton1.TabIndex = 3
        Me.KryptonButton1.Values.Text = "Schließen"
        '
        'KryptonButton2
        '
        Me.KryptonButton2.Location = New System.Drawing.Point(436, 415)
        Me.KryptonButton2.Name = "KryptonButton2"
        Me.KryptonButton2.Size = New System.Drawing.Size(90, 25)
        Me.KryptonButton2.TabIndex = 4
        Me.KryptonButton2.Values.Text = "Übernehmen"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(12, 105)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(69, 20)
        Me.KryptonLabel3.TabIndex = 5
        Me.KryptonLabel3.Values.Text = "Auflösung"
        '
        'KryptonComboBox1
        '
        Me.KryptonComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KryptonComboBox1.DropDownWidth = 121
        Me.KryptonComboBox1.Items.AddRange(New Object() {"800x600", "1024x768", "1280x1024", "1600x1200", "1920x1200"})
        Me.KryptonComboBox1.Location = New System.Drawing.Point(87, 104)
        Me.KryptonComboBox1.Name = "KryptonComboBox1"
        Me.KryptonComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.KryptonComboBox1.TabIndex = 6
        '
        'KryptonCheckBox1
        '
        Me.KryptonCheckBox1.Location = New System.Drawing.Point(18, 135)
        Me.KryptonCheckBox1.Name = "KryptonCheckBox1"
        Me.KryptonCheckBox1.Size = New System.Drawing.Size(350, 20)
        Me.KryptonCheckBox1.TabIndex = 7
        Me.KryptonCheckBox1.Values.Text = "Schattenwurf der Häuser aktivieren (überflüssig in höherer Auflösungen...)"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.Location = New System.Drawing.Point(250, 105)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLabel4.TabIndex = 8
        Me.KryptonLabel4.Values.Text = "Musikausstoß"
        '
        'KryptonTrackBar1
        '
        Me.KryptonTrackBar1.BackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.InputControlStandalone
        Me.KryptonTrackBar1.DrawBackground = True
        Me.KryptonTrackBar1.Location = New System.Drawing.Point(355, 100)
        Me.KryptonTrackBar1.Name = "KryptonTrackBar1"
        Me.KryptonTrackBar1.Size = New System.Drawing.Size(267, 27)
        Me.KryptonTrackBar1.TabIndex = 9
        Me.KryptonTrackBar1.Value = 10
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(12, 200)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(357, 20)
        Me.KryptonLabel5.TabIndex = 10
        Me.KryptonLabel5.Values.Image = CType(resources.GetObject("KryptonLabel5.Values.Image"), System.Drawing.Image)
        Me.KryptonLabel5.Values.Text = "Sonstiges"
        '
        'KryptonComboBox2
        '
        Me.KryptonComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KryptonComboBox2.DropDownWidth = 121
        Me.KryptonComboBox2.Items.AddRange(New Object() {"Sehr weit", "Mittel", "Nah", "Kurz (empfohlen bei größeren Auflösungen)", "Sehr nah (Flackern)"})
        Me.KryptonComboBox2.Location = New System.Drawing.Point(332, 229)
        Me.KryptonComboBox2.Name = "KryptonComboBox2"
        Me.KryptonComboBox2.Size = New System.Drawing.Size(175, 21)
        Me.KryptonComboBox2.TabIndex = 12
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(12, 230)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(314, 20)
        Me.KryptonLabel6.TabIndex = 11
        Me.KryptonLabel6.Values.Text = "Sichtweite (behebt Bäume-Flackern bei höheren Auflösungen)"
        '
        'KryptonComboBox3
        '
        Me.KryptonComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KryptonComboBox3.DropDownWidth = 121
        Me.KryptonComboBox3.Items.AddRange(New Object() {"Nah", "Mittel", "Weit", "Sehr weit", "Extrem"})
        Me.KryptonComboBox3.Location = New System.Drawing.Point(332, 256)
        Me.KryptonComboBox3.Name = "KryptonComboBox3"
        Me.KryptonComboBox3.Size = New System.Drawing.Size(175, 21)
        Me.KryptonComboBox3.TabIndex = 14
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.Location = New System.Drawing.Point(12, 257)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(320, 20)
        Me.KryptonLabel7.TabIndex = 13
        Me.KryptonLabel7.Values.Text = "Clipping-Distance (LOD, Teilzeichenentfernung)"
        '
        'KryptonCheckBox2
        '
        Me.KryptonCheckBox2.Location = New System.Drawing.Point(18, 283)
        Me.KryptonCheckBox2.Name = "KryptonCheckBox2"
        Me.KryptonCheckBox2.Size = New System.Drawing.Size(117, 20)
        Me.KryptonCheckBox2.TabIndex = 15
        Me.KryptonCheckBox2.Values.Text = "Wettereffekte"
        '
        'KryptonComboBox4
        '
        Me.KryptonComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KryptonComboBox4.DropDownWidth = 121
        Me.KryptonComboBox4.Items.AddRange(New Object() {"Schnell", "Mittel", "Langsam"})
        Me.KryptonComboBox4.Location = New System.Drawing.Point(145, 308)
        Me.KryptonComboBox4.Name = "KryptonComboBox4"
        Me.KryptonComboBox4.Size = New System.Drawing.Size(175, 21)
        Me.KryptonComboBox4.TabIndex = 17
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(12, 309)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel8.TabIndex = 16
        Me.KryptonLabel8.Values.Text = "Spielgeschwindigkeit"
        '
        'KryptonManager1
        '
        Me.KryptonManager1.GlobalPalette = Me.Windows7Palette1
        Me.KryptonManager1.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Custom
        '
        'Windows7Palette1
        '
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateCommon.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateNormal.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonAlternate.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateCommon.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateNormal.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonBreadCrumb.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateCommon.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateNormal.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonButtonSpec.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateCommon.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateNormal.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonCluster.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonInputControl.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonListItem.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonLowProfile.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Back.Color1 = System.Drawing.Color.FromArgb(255, 210, 130)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Back.Color2 = System.Drawing.Color.FromArgb(255, 195, 90)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedPressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedTracking.Back.ColorStyle = CType(46, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedTracking.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCheckedTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCommon.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateCommon.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateNormal.Back.Color1 = System.Drawing.Color.FromArgb(225, 235, 245)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateNormal.Back.ColorStyle = CType(32, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateNormal.Border.Color1 = System.Drawing.Color.FromArgb(175, 190, 215)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateNormal.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Back.Color1 = System.Drawing.Color.FromArgb(245, 185, 85)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Back.Color2 = System.Drawing.Color.FromArgb(240, 240, 180)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Back.ColorStyle = CType(34, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Border.Color1 = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StatePressed.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateTracking.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateTracking.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateTracking.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateTracking.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ButtonStyles.ButtonStandalone.StateTracking.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ContextMenu.StateHighlight.ItemHighlight.Back.Color1 = System.Drawing.Color.FromArgb(255, 205, 105)
        Me.Windows7Palette1.ContextMenu.StateHighlight.ItemHighlight.Back.ColorStyle = CType(33, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ContextMenu.StateHighlight.ItemHighlight.Border.Color1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ContextMenu.StateHighlight.ItemHighlight.Border.ColorStyle = CType(2, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.ContextMenu.StateHighlight.ItemHighlight.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.ControlStyles.ControlRibbon.StateCommon.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.All
        Me.Windows7Palette1.PanelStyles.PanelAlternate.StateCommon.Color1 = System.Drawing.Color.FromArgb(200, 205, 225)
        Me.Windows7Palette1.PanelStyles.PanelAlternate.StateCommon.Color2 = System.Drawing.Color.FromArgb(220, 230, 240)
        Me.Windows7Palette1.PanelStyles.PanelCommon.StateCommon.Color1 = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.PanelStyles.PanelCommon.StateCommon.Color2 = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.PanelStyles.PanelCommon.StateCommon.ColorStyle = CType(13, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.Windows7Palette1.Ribbon.RibbonAppButton.StateNormal.BackColor1 = System.Drawing.Color.Red
        Me.Windows7Palette1.Ribbon.RibbonAppMenuOuter.BackColor1 = System.Drawing.Color.FromArgb(250, 255, 255)
        Me.Windows7Palette1.Ribbon.RibbonAppMenuOuter.BackColor2 = System.Drawing.Color.FromArgb(230, 240, 250)
        Me.Windows7Palette1.Ribbon.RibbonAppMenuOuter.BackColor3 = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.Ribbon.RibbonAppMenuOuter.BackColor4 = System.Drawing.Color.FromArgb(230, 240, 250)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateCheckedNormal.BackColor1 = System.Drawing.Color.FromArgb(185, 200, 220)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateCheckedNormal.BackColor2 = System.Drawing.Color.FromArgb(250, 255, 255)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateCheckedNormal.BackColor3 = System.Drawing.Color.FromArgb(250, 255, 255)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateCheckedNormal.BackColor4 = System.Drawing.Color.FromArgb(250, 255, 255)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateCheckedTracking.BackColor5 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateTracking.BackColor1 = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateTracking.BackColor2 = System.Drawing.Color.FromArgb(255, 255, 250)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateTracking.BackColor3 = System.Drawing.Color.FromArgb(235, 240, 250)
        Me.Windows7Palette1.Ribbon.RibbonTab.StateTracking.BackColor4 = System.Drawing.Color.FromArgb(235, 240, 250)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonPressedBorder = System.Drawing.Color.FromArgb(195, 155, 40)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonPressedGradientEnd = System.Drawing.Color.FromArgb(245, 190, 90)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonPressedGradientMiddle = System.Drawing.Color.FromArgb(240, 200, 145)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonSelectedBorder = System.Drawing.Color.FromArgb(255, 185, 0)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonSelectedGradientBegin = System.Drawing.Color.FromArgb(255, 250, 245)
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonSelectedGradientEnd = System.Drawing.Color.AntiqueWhite
        Me.Windows7Palette1.ToolMenuStatus.Button.ButtonSelectedGradientMiddle = System.Drawing.Color.FromArgb(255, 250, 170)
        Me.Windows7Palette1.ToolMenuStatus.MenuStrip.MenuStripGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.MenuStrip.MenuStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.StatusStrip.StatusStripGradientBegin = System.Drawing.Color.FromArgb(250, 250, 255)
        Me.Windows7Palette1.ToolMenuStatus.StatusStrip.StatusStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripContentPanelGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripContentPanelGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripGradientBegin = System.Drawing.Color.FromArgb(250, 250, 255)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripPanelGradientBegin = System.Drawing.Color.FromArgb(220, 230, 245)
        Me.Windows7Palette1.ToolMenuStatus.ToolStrip.ToolStripPanelGradientEnd = System.Drawing.Color.FromArgb(220, 230, 245)
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(634, 452)
        Me.Controls.Add(Me.KryptonComboBox4)
        Me.Controls.Add(Me.KryptonLabel8)
        Me.Controls.Add(Me.KryptonCheckBox2)
        Me.Controls.Add(Me.KryptonComboBox3)
        Me.Controls.Add(Me.KryptonLabel7)
        Me.Controls.Add(Me.KryptonComboBox2)
        Me.Controls.Add(Me.KryptonLabel6)
        Me.Controls.Add(Me.KryptonLabel5)
        Me.Controls.Add(Me.KryptonTrackBar1)
        Me.Controls.Add(Me.KryptonLabel4)
        Me.Controls.Add(Me.KryptonCheckBox1)
        Me.Controls.Add(Me.KryptonComboBox1)
        Me.Controls.Add(Me.KryptonLabel3)
        Me.Controls.Add(Me.KryptonButton2)
        Me.Controls.Add(Me.KryptonButton1)
        Me.Controls.Add(Me.KryptonLabel2)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(640, 480)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "SettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonButton2 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonComboBox1 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonCheckBox1 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonTrackBar1 As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonComboBox2 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonComboBox3 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonCheckBox2 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonComboBox4 As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonManager1 As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents Windows7Palette1 As LORVETRO.Windows7Palette
End Class
