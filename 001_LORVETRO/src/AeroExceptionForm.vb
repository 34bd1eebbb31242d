' Shows an unhandled exception's message and stack trace in a wizard-style form, with its texts in
' German or English depending on the current culture. The constructor keeps the application object
' and the exception for the two command links. One link sends the error details as query
' parameters through a WebBackgroundWorker. That worker's success and failure events are wired in
' the constructor to show a message, and the form closes only on success. The other link starts an
' external program, passing the form caption and the flattened error text.
Option Explicit On

Public Class AeroExceptionForm
    ''' <summary>
    ''' Eine Standardfehlerform im Fall, dass ein Unerwarteter Fehler auftritt
    ''' </summary>
    Private ex As Exception
    Private FTWFA As FTApplication
    ''' <summary>
    ''' The worker is created by the field initializer, so it already exists when the constructor
    ''' attaches its event handlers.
    ''' </summary>
    Private FTWB As WebBackgroundWorker = New WebBackgroundWorker("Absturzmeldung", "Fehlerbericht")
    Sub New(ByVal WindowsFormsApplication As FTApplication, ByVal Exception As Exception)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        FTWFA = WindowsFormsApplication
        ex = Exception

        ' The message and the stack trace are separated by a line break. The stack trace is shown
        ' as it was captured.
        RichTextBox1.Text = ex.Message & vbNewLine & ex.StackTrace
        Dim CultureName As String = Globalization.CultureInfo.CurrentCulture.EnglishName
        ' A culture whose English name contains "German", such as "German (Switzerland)", gets
        ' only the page title and label changed. Every other culture gets all the English captions
        ' and button texts below.
        If CultureName.Contains("German") Then
            Me.WizardPage1.Text = FTWFA.ApplicationName
            Me.Label1.Text = "Folgende Ausnahme ist in " & FTWFA.ApplicationName & ", aufgrund des letzten Aufrufes aufgetreten:"
        Else
            Me.Text = "An unexpected error..."
            Me.Label6.Text = "Errormessage"
            Me.AeroCommandLink1.HeaderText = "Send error report"
            Me.AeroCommandLink1.DescriptionText = "Send as a failure report from probable causes"
            Me.AeroCommandLink2.HeaderText = "Error fix itself"
            Me.AeroCommandLink2.DescriptionText = "You can correct the error and can use the application. If this is not the case, then call the Microsoft support service."
            Me.Label1.Text = "The application " & FTWFA.ApplicationName & " have an unhandled exception. The exception occurred due to the last call:"
            Me.AeroWizardControl1.BackButtonToolTipText = "Backward"
            Me.AeroWizardControl1.CancelButtonText = "Cancel"
            Me.AeroWizardControl1.FinishButtonText = "Finish"
            Me.AeroWizardControl1.NextButtonText = "Next"
        End If
        ' The handlers are attached once per form, so every send click reuses this worker and
        ' these handlers.
        AddHandler FTWB.WebsiteLoaded, AddressOf Loaded
        AddHandler FTWB.WebsiteLoadingFailed, AddressOf LoadingFailed
    End Sub


    Private Sub AeroCommandLink2_Click(sender As System.Object, e As System.EventArgs) Handles AeroCommandLink2.Click
        Try
            ' Line breaks in the error text become spaces, so that part of the argument stays on
            ' one line. The caption is followed by two line breaks.
            Process.Start("MSApp.exe", Text & vbNewLine & vbNewLine & RichTextBox1.Text.Replace(vbNewLine, " "))
        Catch ex As Exception
            Dim CultureName As String = Globalization.CultureInfo.CurrentCulture.EnglishName
            If CultureName.Contains("German") Then
                MessageBox.Show("Die MSA Exe Datei konnte nicht gestartet werden. Bitte starten sie die Anwendung manuell.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("MSA Exe file could not be launched. Please launch the program manually.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    Private Sub AeroCommandLink1_Click(sender As System.Object, e As System.EventArgs) Handles AeroCommandLink1.Click
        Try
            ' Line breaks in the message and stack trace become spaces, and double spaces in the
            ' stack trace are halved once. Both are then percent-escaped. The application name and
            ' version are appended unescaped. Exceptions raised while building or starting the
            ' request are swallowed.
            FTWB.LoadWebsite("http://crashreport.example/report.php?app=" & FTWFA.ApplicationName & "&version=" & FTWFA.ApplicationVersion.ToString & "&message=" & Uri.EscapeDataString(ex.Message.Replace(vbNewLine, " ")) & "&stacktrace=" & Uri.EscapeDataString(ex.StackTrace.Replace(vbNewLine, " ").Replace("  ", " ")), "Kontaktformular", 3000)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The form stays open after this warning, so the user can try again or use the other link.
    ''' </summary>
    Private Sub LoadingFailed(ByVal ex As Exception)
        Dim CultureName As String = Globalization.CultureInfo.CurrentCulture.EnglishName
        If CultureName.Contains("German") Then
            MessageBox.Show("Ihre Anfrage konnte wegen Fehlern beim Download nicht durchgeführt werden.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("Your register query could not be executed because of errors in downloading. You can also send us an email to: support@software.example You will get it confirmed immediately.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' The downloaded text is ignored. The response only serves to confirm the send and close the
    ''' form.
    ''' </summary>
    Private Sub Loaded(ByVal SourceCode As String)
        Dim CultureName As String = Globalization.CultureInfo.CurrentCulture.EnglishName
        If CultureName.Contains("German") Then
            MessageBox.Show("Ihr Fehler wurde erfolgreich an uns weitergeleitet und wird untersucht. Vielen Dank für Ihre Anregung. Wir melden uns", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("Your error was successfully forwarded to us and is investigated. Thanks for your feedback. We will contact you if necessary. You can also write us an email to: support@software.example", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Me.Close()
    End Sub

End Class
