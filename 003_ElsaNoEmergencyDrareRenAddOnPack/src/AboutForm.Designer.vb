<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.DialogTitle1 = New LORVETRO.DialogTitle()
        Me.KryptonButton1 = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLinkLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLinkLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLinkLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel7 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLinkLabel4 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel8 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLinkLabel5 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel9 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLinkLabel6 = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.KryptonLabel10 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.SuspendLayout()
        '
        'DialogTitle1
        '
        Me.DialogTitle1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.DialogTitle1.Location = New System.Drawing.Point(12, 12)
        Me.DialogTitle1.Name = "DialogTitle1"
        Me.DialogTitle1.Size = New System.Drawing.Size(81, 30)
        Me.DialogTitle1.StateNormal.ShortText.Color1 = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.DialogTitle1.StateNormal.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DialogTitle1.TabIndex = 0
        Me.DialogTitle1.Values.Text = "About"
        '
        'KryptonButton1
        '
        Me.KryptonButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KryptonButton1.Location = New System.Drawing.Point(467, 310)
        Me.KryptonButton1.Name = "KryptonButton1"
        Me.KryptonButton1.Size = New System.Drawing.Size(90, 25)
        Me.KryptonButton1.TabIndex = 2
        Me.KryptonButton1.Values.Text = "Accept"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Logo_v4_256x256.png")
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel1.Location = New System.Drawing.Point(14, 48)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(154, 26)
        Me.KryptonLabel1.TabIndex = 3
        Me.KryptonLabel1.Values.Text = "ERS Berlin AddOnPacker v4"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(15, 75)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(151, 20)
        Me.KryptonLabel2.TabIndex = 4
        Me.KryptonLabel2.Values.Text = "Erweiterung für ERS Berlin"
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(15, 95)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(152, 20)
        Me.KryptonLabel3.TabIndex = 5
        Me.KryptonLabel3.Values.Text = "Kontakt via E-Mail:"
        '
        'KryptonLinkLabel1
        '
        Me.KryptonLinkLabel1.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel1.Location = New System.Drawing.Point(172, 95)
        Me.KryptonLinkLabel1.Name = "KryptonLinkLabel1"
        Me.KryptonLinkLabel1.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel1.Size = New System.Drawing.Size(116, 20)
        Me.KryptonLinkLabel1.TabIndex = 6
        Me.KryptonLinkLabel1.Values.Text = "ers_Welrivio@gmx.de"
        '
        'KryptonLabel4
        '
        Me.KryptonLabel4.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel4.Location = New System.Drawing.Point(14, 135)
        Me.KryptonLabel4.Name = "KryptonLabel4"
        Me.KryptonLabel4.Size = New System.Drawing.Size(168, 26)
        Me.KryptonLabel4.TabIndex = 7
        Me.KryptonLabel4.Values.Text = "Im Namen der Community:"
        '
        'KryptonLabel5
        '
        Me.KryptonLabel5.Location = New System.Drawing.Point(15, 160)
        Me.KryptonLabel5.Name = "KryptonLabel5"
        Me.KryptonLabel5.Size = New System.Drawing.Size(189, 20)
        Me.KryptonLabel5.TabIndex = 8
        Me.KryptonLabel5.Values.Text = "ERS Deutschland - Emergency Portal"
        '
        'KryptonLinkLabel2
        '
        Me.KryptonLinkLabel2.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel2.Location = New System.Drawing.Point(210, 160)
        Me.KryptonLinkLabel2.Name = "KryptonLinkLabel2"
        Me.KryptonLinkLabel2.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel2.Size = New System.Drawing.Size(206, 20)
        Me.KryptonLinkLabel2.TabIndex = 9
        Me.KryptonLinkLabel2.Values.Text = "https://emergencyportal.com/"
        '
        'KryptonLinkLabel3
        '
        Me.KryptonLinkLabel3.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel3.Location = New System.Drawing.Point(211, 275)
        Me.KryptonLinkLabel3.Name = "KryptonLinkLabel3"
        Me.KryptonLinkLabel3.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel3.Size = New System.Drawing.Size(180, 20)
        Me.KryptonLinkLabel3.TabIndex = 12
        Me.KryptonLinkLabel3.Values.Text = "http://www.7-zip.org/"
        '
        'KryptonLabel6
        '
        Me.KryptonLabel6.Location = New System.Drawing.Point(16, 275)
        Me.KryptonLabel6.Name = "KryptonLabel6"
        Me.KryptonLabel6.Size = New System.Drawing.Size(127, 20)
        Me.KryptonLabel6.TabIndex = 11
        Me.KryptonLabel6.Values.Text = "7-Zip - 7z for .Net"
        '
        'KryptonLabel7
        '
        Me.KryptonLabel7.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.ItalicPanel
        Me.KryptonLabel7.Location = New System.Drawing.Point(15, 250)
        Me.KryptonLabel7.Name = "KryptonLabel7"
        Me.KryptonLabel7.Size = New System.Drawing.Size(135, 26)
        Me.KryptonLabel7.TabIndex = 10
        Me.KryptonLabel7.Values.Text = "Verwendete Pakete:"
        '
        'KryptonLinkLabel4
        '
        Me.KryptonLinkLabel4.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel4.Location = New System.Drawing.Point(210, 180)
        Me.KryptonLinkLabel4.Name = "KryptonLinkLabel4"
        Me.KryptonLinkLabel4.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel4.Size = New System.Drawing.Size(188, 20)
        Me.KryptonLinkLabel4.TabIndex = 14
        Me.KryptonLinkLabel4.Values.Text = "http://www.ers-simulator.de/"
        '
        'KryptonLabel8
        '
        Me.KryptonLabel8.Location = New System.Drawing.Point(15, 180)
        Me.KryptonLabel8.Name = "KryptonLabel8"
        Me.KryptonLabel8.Size = New System.Drawing.Size(153, 20)
        Me.KryptonLabel8.TabIndex = 13
        Me.KryptonLabel8.Values.Text = "Emergency Radio Simulator"
        '
        'KryptonLinkLabel5
        '
        Me.KryptonLinkLabel5.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel5.Location = New System.Drawing.Point(211, 200)
        Me.KryptonLinkLabel5.Name = "KryptonLinkLabel5"
        Me.KryptonLinkLabel5.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel5.Size = New System.Drawing.Size(205, 20)
        Me.KryptonLinkLabel5.TabIndex = 16
        Me.KryptonLinkLabel5.Values.Text = "http://www.verschiedenes.de/"
        '
        'KryptonLabel9
        '
        Me.KryptonLabel9.Location = New System.Drawing.Point(16, 200)
        Me.KryptonLabel9.Name = "KryptonLabel9"
        Me.KryptonLabel9.Size = New System.Drawing.Size(92, 20)
        Me.KryptonLabel9.TabIndex = 15
        Me.KryptonLabel9.Values.Text = "Realprogramm"
        '
        'KryptonLinkLabel6
        '
        Me.KryptonLinkLabel6.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.NeverUnderline
        Me.KryptonLinkLabel6.Location = New System.Drawing.Point(211, 220)
        Me.KryptonLinkLabel6.Name = "KryptonLinkLabel6"
        Me.KryptonLinkLabel6.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.CornflowerBlue
        Me.KryptonLinkLabel6.Size = New System.Drawing.Size(99, 20)
        Me.KryptonLinkLabel6.TabIndex = 18
        Me.KryptonLinkLabel6.Values.Text = "Nichtiniforum.de"
        '
        'KryptonLabel10
        '
        Me.KryptonLabel10.Location = New System.Drawing.Point(16, 220)
        Me.KryptonLabel10.Name = "KryptonLabel10"
        Me.KryptonLabel10.Size = New System.Drawing.Size(159, 20)
        Me.KryptonLabel10.TabIndex = 17
        Me.KryptonLabel10.Values.Text = "Der Modder der Dark Helmets"
        '
        'AboutForm
        '
        Me.AcceptButton = Me.KryptonButton1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(569, 347)
        Me.Controls.Add(Me.KryptonLinkLabel6)
        Me.Controls.Add(Me.KryptonLabel10)
        Me.Controls.Add(Me.KryptonLinkLabel5)
        Me.Controls.Add(Me.KryptonLabel9)
        Me.Controls.Add(Me.KryptonLinkLabel4)
        Me.Controls.Add(Me.KryptonLabel8)
        Me.Controls.Add(Me.KryptonLinkLabel3)
        Me.Controls.Add(Me.KryptonLabel6)
        Me.Controls.Add(Me.KryptonLabel7)
        Me.Controls.Add(Me.KryptonLinkLabel2)
        Me.Controls.Add(Me.KryptonLabel5)
        Me.Controls.Add(Me.KryptonLabel4)
        Me.Controls.Add(Me.KryptonLinkLabel1)
        Me.Controls.Add(Me.KryptonLabel3)
        Me.Controls.Add(Me.KryptonLabel2)
        Me.Controls.Add(Me.KryptonLabel1)
        Me.Controls.Add(Me.KryptonButton1)
        Me.Controls.Add(Me.DialogTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(575, 375)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(575, 375)
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DialogTitle1 As DialogTitle
    Friend WithEvents KryptonButton1 As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLinkLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel5 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLinkLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
