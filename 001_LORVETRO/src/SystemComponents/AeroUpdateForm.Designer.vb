Namespace SystemComponents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AeroUpdateForm
    Inherits Windows7Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AeroUpdateForm))
        Me.AeroWizardControl1 = New LORVETRO.AeroWizardControl()
        Me.WizardPage1 = New AeroWizard.WizardPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WizardPage2 = New AeroWizard.WizardPage()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardPage1.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AeroWizardControl1
        '
        Me.AeroWizardControl1.BackButtonToolTipText = ""
        Me.AeroWizardControl1.CancelButtonText = ""
        Me.AeroWizardControl1.FinishButtonText = ""
        Me.AeroWizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.AeroWizardControl1.Name = ""
        Me.AeroWizardControl1.NextButtonText = ""
        Me.AeroWizardControl1.Pages.Add(Me.WizardPage1)
        Me.AeroWizardControl1.Pages.Add(Me.WizardPage2)
        Me.AeroWizardControl1.Size = New System.Drawing.Size(694, 452)
        Me.AeroWizardControl1.TabIndex = 0
        Me.AeroWizardControl1.Title = ""
        Me.AeroWizardControl1.TitleIcon = CType(resources.GetObject(""), System.Drawing.Icon)
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.RichTextBox1)
        Me.WizardPage1.Controls.Add(Me.Label6)
        Me.WizardPage1.Controls.Add(Me.Label5)
        Me.WizardPage1.Controls.Add(Me.Label4)
        Me.WizardPage1.Controls.Add(Me.Label3)
        Me.WizardPage1.Controls.Add(Me.Label2)
        Me.WizardPage1.Controls.Add(Me.Label1)
        Me.WizardPage1.Name = ""
        Me.WizardPage1.NextPage = Me.WizardPage2
        Me.WizardPage1.Size = New System.Drawing.Size(647, 300)
        Me.WizardPage1.TabIndex = 0
        Me.WizardPage1.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(2, 161)
        Me.RichTextBox1.Name = ""
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(644, 147)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 135)
        Me.Label6.Name = ""
        Me.Label6.Size = New System.Drawing.Size(175, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(0, 100)
        Me.Label5.Name = ""
        Me.Label5.Size = New System.Drawing.Size(600, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = ""
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 70)
        Me.Label4.Name = ""
        Me.Label4.Size = New System.Drawing.Size(134, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(0, 50)
        Me.Label3.Name = ""
        Me.Label3.Size = New System.Drawing.Size(131, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 30)
        Me.Label2.Name = ""
        Me.Label2.Size = New System.Drawing.Size(142, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = ""
        Me.Label1.Size = New System.Drawing.Size(331, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = ""
        '
        'WizardPage2
        '
        Me.WizardPage2.AllowNext = False
        Me.WizardPage2.Controls.Add(Me.ProgressBar1)
        Me.WizardPage2.Name = ""
        Me.WizardPage2.Size = New System.Drawing.Size(647, 300)
        Me.WizardPage2.TabIndex = 1
        Me.WizardPage2.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(98, 142)
        Me.ProgressBar1.Name = ""
        Me.ProgressBar1.Size = New System.Drawing.Size(450, 17)
        Me.ProgressBar1.TabIndex = 1
        '
        'AeroUpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 452)
        Me.Controls.Add(Me.AeroWizardControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(700, 480)
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = ""
        Me.Text = ""
        CType(Me.AeroWizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.WizardPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AeroWizardControl1 As LORVETRO.AeroWizardControl
    Friend WithEvents WizardPage1 As AeroWizard.WizardPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents WizardPage2 As AeroWizard.WizardPage
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
End Namespace
