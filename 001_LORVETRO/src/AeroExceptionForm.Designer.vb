<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AeroExceptionForm
    Inherits LORVETRO.Windows7Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AeroExceptionForm))
        Me.AeroWizardControl1 = New AeroWizardControl
        Me.WizardPage1 = New AeroWizard.WizardPage
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.AeroCommandLink2 = New LORVETRO.CommandLink.AeroCommandLink
        Me.AeroCommandLink1 = New LORVETRO.CommandLink.AeroCommandLink
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AeroWizardControl1
        '
        Me.AeroWizardControl1.BackButtonToolTipText = "Zurück"
        Me.AeroWizardControl1.CancelButtonText = "Abbrechen"
        Me.AeroWizardControl1.FinishButtonText = "Fertig stellen"
        Me.AeroWizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.AeroWizardControl1.Name = "AeroWizardControl1"
        Me.AeroWizardControl1.NextButtonText = "Weiter"
        Me.AeroWizardControl1.Pages.Add(Me.WizardPage1)
        Me.AeroWizardControl1.Size = New System.Drawing.Size(694, 452)
        Me.AeroWizardControl1.TabIndex = 0
        Me.AeroWizardControl1.Title = "..:: Anwendungsabsturz.."
        Me.AeroWizardControl1.TitleIcon = CType(resources.GetObject("AeroWizardControl1.TitleIcon"), System.Drawing.Icon)
        '
        'WizardPage1
        '
        Me.WizardPage1.AllowCancel = False
        Me.WizardPage1.Controls.Add(Me.RichTextBox1)
        Me.WizardPage1.Controls.Add(Me.Label6)
        Me.WizardPage1.Controls.Add(Me.AeroCommandLink2)
        Me.WizardPage1.Controls.Add(Me.AeroCommandLink1)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.IsFinishPage = True
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.ShowCancel = False
        Me.WizardPage1.Size = New System.Drawing.Size(647, 300)
        Me.WizardPage1.TabIndex = 0
        Me.WizardPage1.Text = "..:: Anwendungsname"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(2, 178)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(616, 118)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Fehlermeldung"
        '
        'AeroCommandLink2
        '
        Me.AeroCommandLink2.BackColor = System.Drawing.Color.Transparent
        Me.AeroCommandLink2.DescriptionText = "Sie können den Fehler selbst korrigieren und die Anwendung verwenden. Falls dies " & _
            "nicht der Fall ist rufen Sie bitte den Contoso-Support an."
        Me.AeroCommandLink2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.AeroCommandLink2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AeroCommandLink2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.AeroCommandLink2.HeaderText = "Fehler selbst ausbügeln"
        Me.AeroCommandLink2.Image = CType(resources.GetObject("AeroCommandLink2.Image"), System.Drawing.Bitmap)
        Me.AeroCommandLink2.ImageVerticalAlign = LORVETRO.CommandLink.AeroCommandLink.VerticalAlign.Top
        Me.AeroCommandLink2.Location = New System.Drawing.Point(0, 96)
        Me.AeroCommandLink2.Name = "AeroCommandLink2"
        Me.AeroCommandLink2.Size = New System.Drawing.Size(618, 50)
        Me.AeroCommandLink2.TabIndex = 2
        '
        'AeroCommandLink1
        '
        Me.AeroCommandLink1.BackColor = System.Drawing.Color.Transparent
        Me.AeroCommandLink1.DescriptionText = "Teilen Sie uns mit wie der Fehler zustande gekommen ist. Wir werden uns dann bald" & _
            " darum kümmern."
        Me.AeroCommandLink1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.AeroCommandLink1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AeroCommandLink1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(28, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.AeroCommandLink1.HeaderText = "Problem melden"
        Me.AeroCommandLink1.Image = CType(resources.GetObject("AeroCommandLink1.Image"), System.Drawing.Bitmap)
        Me.AeroCommandLink1.ImageVerticalAlign = LORVETRO.CommandLink.AeroCommandLink.VerticalAlign.Top
        Me.AeroCommandLink1.Location = New System.Drawing.Point(0, 40)
        Me.AeroCommandLink1.Name = "AeroCommandLink1"
        Me.AeroCommandLink1.Size = New System.Drawing.Size(618, 50)
        Me.AeroCommandLink1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(399, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Folgende Ausnahme ist in..., aufgrund des letzten Aufrufes aufgetreten:"
        '
        'AeroExceptionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 452)
        Me.Controls.Add(Me.AeroWizardControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(700, 480)
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = "AeroExceptionForm"
        Me.Text = "Unerwarteter Fehler..."
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AeroWizardControl1 As AeroWizardControl
    Friend WithEvents WizardPage1 As AeroWizard.WizardPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AeroCommandLink1 As LORVETRO.CommandLink.AeroCommandLink
    Friend WithEvents AeroCommandLink2 As LORVETRO.CommandLink.AeroCommandLink
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
