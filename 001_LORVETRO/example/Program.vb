''' <summary>
''' LORVETRO as a caller uses it: an FTApplication, a RibbonForm with a SearchBox in its content panel,
''' and an XMLSettingFile that keeps what was searched.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Dim App As New FTApplication("LORVETRO Example", New Version(1, 0), "LORVETRO", 2011, False, False, True, False, False)
        Dim SettingsPath As String = System.IO.Path.Combine(App.AppDataDir, "example.xml")
        Dim Settings As New XMLSettingFile(SettingsPath)

        Dim MainForm As New RibbonForm With {.Text = App.ApplicationName, .CopyrightItemText = App.CopyrightString}
        Dim Search As New SearchBox With {.Dock = DockStyle.Top}
        If Settings.ExistSetting("LastSearch") Then Search.Text = Settings.GetValue("LastSearch")
        AddHandler Search.Search, Sub() MainForm.StatusItemText = If(Search.IsSearchMode, "Suche: " & Search.Text, "")
        AddHandler MainForm.FormClosed, Sub()
                                            Settings.SetValue("LastSearch", Search.Text)
                                            Settings.Save(SettingsPath)
                                        End Sub
        MainForm.ContentPanel.Controls.Add(Search)
        Application.Run(MainForm)
    End Sub
End Module
