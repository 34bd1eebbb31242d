Imports FT.MainLibrary.Munich
Imports ElsaNo.MainLibrary

Partial Public Class Application

    Public FTApplication As LORVETRO.FTApplication

    Private Sub Application_DispatcherUnhandledException(ByVal sender As Object, ByVal e As System.Windows.Threading.DispatcherUnhandledExceptionEventArgs) Handles Me.DispatcherUnhandledException
        'Aufruf unserer Fehlermeldung aus der MainLibrary
        Me.FTApplication.HandleException(e.Exception)
    End Sub

    Private Sub Application_Startup(ByVal sender As Object, ByVal e As System.Windows.StartupEventArgs) Handles Me.Startup
        'Initialisiung des FTApplication Objekts. Dieses Objekt ist sehr wichtig und sollte in jedem Spiel verwendet werden!
        FTApplication = New LORVETRO.FTApplication("Emergency Rescue Services: The Berlin Mission", New Version(0, 2011, 10, 16), "http://www.studio.example/download/game_spielpacks/13/info.php", 2011, True, True, True, True, True, "https://kostenlos.donations.example/Spenden/Spenden.php?Webseite=6&Waehrung={0}&Summe={1}", My.Settings.LastLanguage)

        'Handler initialisiern, der das FTApplication Objekt über die 
        'aktuelle Sprache geht wenn eine Spielinterne Sprache gewählt 
        'und das Spiel neu gestartet wird.
        AddHandler FTApplication.LanguageChanged, AddressOf LanguageChanged

        'Verwendetes Theme einstellen
        Telerik.Windows.Controls.StyleManager.ApplicationTheme = New Telerik.Windows.Controls.Windows7Theme

    End Sub
    Private Sub LanguageChanged()
        Dim Window As MainWindow = My.Application.MainWindow
        Window.LoadLanguage()

        'Um beim Spielstart automatisch die letzte Sprache zu laden
        'speichern wir sie hier
        My.Settings.LastLanguage = Me.FTApplication.CurrentLanguage.FileName
        My.Settings.Save()
    End Sub

End Class
