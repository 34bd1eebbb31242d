<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpAssistant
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HelpAssistant))
        Me.AeroWizardControl1 = New AeroWizardControl()
        Me.WizardPage1 = New AeroWizard.WizardPage()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AeroWizardControl1
        '
        Me.AeroWizardControl1.BackButtonToolTipText = "Zurück (Nicht betätigen)"
        Me.AeroWizardControl1.CancelButtonText = "Abbrechen (Nicht betätigen)"
        Me.AeroWizardControl1.FinishButtonText = "Beenden (Nicht betätigen)"
        Me.AeroWizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.AeroWizardControl1.Name = "AeroWizardControl1"
        Me.AeroWizardControl1.NextButtonText = "Weiter (Nicht betätigen)"
        Me.AeroWizardControl1.Pages.Add(Me.WizardPage1)
        Me.AeroWizardControl1.Size = New System.Drawing.Size(624, 442)
        Me.AeroWizardControl1.TabIndex = 0
        Me.AeroWizardControl1.Title = "Studio Game"
        Me.AeroWizardControl1.TitleIcon = CType(resources.GetObject("AeroWizardControl1.TitleIcon"), System.Drawing.Icon)
        '
        'WizardPage1
        '
        Me.WizardPage1.AllowCancel = False
        Me.WizardPage1.Controls.Add(Me.KryptonLabel1)
        Me.WizardPage1.IsFinishPage = True
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(577, 290)
        Me.WizardPage1.TabIndex = 0
        Me.WizardPage1.Text = "Hilfe (Nicht Anklicken)"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(574, 52)
        Me.KryptonLabel1.TabIndex = 1
        Me.KryptonLabel1.Values.Text = "Studio Game Hilfe"
        '
        'HelpAssistant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 442)
        Me.Controls.Add(Me.AeroWizardControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(640, 480)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "HelpAssistant"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Studio Game Hilfe"
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AeroWizardControl1 As AeroWizardControl
    Friend WithEvents WizardPage1 As AeroWizard.WizardPage
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
