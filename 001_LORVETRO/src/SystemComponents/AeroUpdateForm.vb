' Shows an available update in a two-page wizard, with German or English text chosen from the
' current culture. The constructor fills in the labels and subscribes to the downloader's progress
' and completion events. Entering the second page starts downloading the installer into the
' application's AppData folder. Leaving that page asks for confirmation and cancels the download.
' On completion the installer is started and the current process is killed.
Imports Microsoft.WindowsAPICodePack.Taskbar

Namespace SystemComponents
Public Class AeroUpdateForm
    Sub New(ByVal WindowsFormsApplication As FTApplication, ByVal UpdateURL As String, ByVal UpdateVersion As String, ByVal UpdateFileSize As Integer, ByVal Changes As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FTWFA = WindowsFormsApplication
        FTURL = UpdateURL
        FTVersion = UpdateVersion
        FTFileSize = FileFunctions.GetFormattedSize(UpdateFileSize)

        WizardPage1.Text = WindowsFormsApplication.ApplicationName
        ' The mandatory-update notice is shown only when the application reports MustUpdate.
        Label5.Visible = WindowsFormsApplication.MustUpdate
        RichTextBox1.Text = Changes

        ' Any culture whose English name contains "German" matches, e.g. "German (Austria)" as
        ' well as "German (Germany)"; every other culture gets the English texts.
        If System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("German") Then
            Label1.Text = "Ihre Version von " + WindowsFormsApplication.ApplicationName + " ist veraltet."
            Label2.Text = "Installiert:    " + WindowsFormsApplication.ApplicationVersion.ToString()
            Label3.Text = "Verfügbar:    " + UpdateVersion
            Label4.Text = "Größe:        " + FileFunctions.GetFormattedSize(UpdateFileSize)
            Label6.Text = "Vom Entwickler bereitgestellt (v" + UpdateVersion + "):"

        Else
            Label1.Text = "A new version of " + WindowsFormsApplication.ApplicationName + " is available."
            Label2.Text = "Current Version:    " + WindowsFormsApplication.ApplicationVersion.ToString()
            Label3.Text = "Update Version:    " + UpdateVersion
            Label4.Text = "Update Size:        " + FileFunctions.GetFormattedSize(UpdateFileSize)
            Label5.Text = "This update is mandatory. If you do not update to this version, important functionality will be missing."
            Label6.Text = "Provided by the developer (v" + UpdateVersion + "):"
            WizardPage2.Text = "Downloading updates"
            Me.Text = "Software update"
        End If

        ' Handlers are attached once here, so each download run reports through the same two
        ' methods.
        AddHandler FTFD.ProgressChanged, AddressOf DownloadChanged
        AddHandler FTFD.ProgressCompleted, AddressOf DownloadCompleted
    End Sub

    Private FTWFA As FTApplication
    Private FTFD As New FileDownloader("", "")
    Private FTURL As String
    Private FTVersion As String
    Private FTFileSize As String

    Private Sub DownloadChanged(ByVal Percent As Integer)
        ' Assumes Percent fits the progress bar's range; the taskbar helper gets the same value
        ' out of 100.
        ProgressBar1.Value = Percent
        Windows7SetProgressBarValue(Percent, 100)
    End Sub

    Private Sub DownloadCompleted()
        ' Switches the taskbar to indeterminate while the installer is being launched.
        Windows7SetProgressBarState(TaskbarProgressBarState.Indeterminate)

        Try
            ' This path must match the target passed to DownloadFile when the second page is
            ' entered.
            Process.Start(FTWFA.AppDataDir + "\New_Version.exe")
            ' If starting the installer throws, this line is skipped, a warning is shown and the
            ' application keeps running.
            Process.GetCurrentProcess.Kill()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Yes cancels the download and clears the taskbar progress; No or Cancel sets e.Cancel so the
    ''' wizard stays on the download page.
    ''' </summary>
    Private Sub WizardPage2_Rollback(ByVal sender As Object, ByVal e As AeroWizard.WizardPageConfirmEventArgs) Handles WizardPage2.Rollback
        If System.Globalization.CultureInfo.CurrentCulture.EnglishName.Contains("German") Then
            If MessageBox.Show("Das Herunterladen von Updates abbrechen?", "Software Aktualisierung", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                FTFD.CancelDownload()
                Windows7SetProgressBarState(TaskbarProgressBarState.NoProgress)
            Else
                e.Cancel = True
            End If
        Else
            If MessageBox.Show("Do you want to cancel the update download?", "Software update", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                FTFD.CancelDownload()
                Windows7SetProgressBarState(TaskbarProgressBarState.NoProgress)
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub AeroWizardControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AeroWizardControl1.SelectedPageChanged
        ' Runs on every arrival at the second page, so going back and forward again resets
        ' progress and starts a fresh download.
        If AeroWizardControl1.SelectedPage.Name = WizardPage2.Name Then
            Windows7SetProgressBarState(TaskbarProgressBarState.Normal)
            ProgressBar1.Value = 0
            Windows7SetProgressBarValue(0, 100)
            FTFD.DownloadFile(FTURL, FTWFA.AppDataDir + "\New_Version.exe")
        End If
    End Sub
End Class


End Namespace
