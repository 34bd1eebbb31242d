Imports Microsoft.Win32
Imports Launcher = ElsaNo.Emergency.DrareRen

''' <summary>The launcher's Windows Forms dialogs and its search for the game, under Mono.</summary>
Public Class LauncherTests
    Implements IDisposable
    Private ReadOnly Folder As String = Scratch.NewFolder()

    ''' <summary>
    ''' Writes the two files the settings dialog reads from the game folder. Only render distance
    ''' and game speed vary between tests; volume 0.5, shadow 1 and weather 0 stay fixed.
    ''' </summary>
    Private Sub WriteGameSettings(RenderDistance As String, GameSpeed As String)
        File.WriteAllText(Path.Combine(Folder, "eu_em4.xml"), "<?xml version=""1.0""?><config><entry key=""width"" value=""1280"" /><entry key=""height"" value=""1024"" /><entry key=""volume"" value=""0.5"" /><entry key=""shadow"" value=""1"" /></config>")
        File.WriteAllText(Path.Combine(Folder, "options.xml"), "<root><entry key=""render_distance"">" & RenderDistance & "</entry><entry key=""detail_threshold"">300</entry><entry key=""weather"">0</entry><entry key=""animation_speed"">" & GameSpeed & "</entry></root>")
    End Sub

    <Fact>
    Public Sub SettingsFormShowsTheGameSettings()
        WriteGameSettings("500", "20")
        ' SettingsForm finds the game folder through the LastEM4Path setting, so it is pointed at
        ' the scratch folder first.
        Launcher.My.MySettings.Default.LastEM4Path = Folder
        Using Settings As New Launcher.SettingsForm
            Settings.Show()
            ' The resolution is matched through a hidden "y", so the second entry is chosen.
            Assert.Equal(1, Settings.KryptonComboBox1.SelectedIndex)
            Assert.Equal(5, Settings.KryptonTrackBar1.Value)
            Assert.True(Settings.KryptonCheckBox1.Checked)
            Assert.Equal(1, Settings.KryptonComboBox2.SelectedIndex)
            Assert.Equal(3, Settings.KryptonComboBox3.SelectedIndex)
            Assert.True(Settings.KryptonCheckBox2.Checked)
            Assert.Equal(0, Settings.KryptonComboBox4.SelectedIndex)
            ' The first button closes the dialog without saving, while the second one, used in the
            ' next test, saves before closing.
            Settings.KryptonButton1.PerformClick()
            Assert.False(Settings.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsFormSavesOnlyWhatWasChanged()
        WriteGameSettings("500", "20")
        Launcher.My.MySettings.Default.LastEM4Path = Folder
        Using Settings As New Launcher.SettingsForm
            Settings.Show()
            Settings.KryptonTrackBar1.Value = 7
            ' A render distance of 500 sits at index 1 and index 2 writes 400.0. Width is never
            ' touched, so it must keep its old value, which shows that only the changed entries
            ' are rewritten.
            Settings.KryptonComboBox2.SelectedIndex = 2
            Settings.KryptonComboBox3.SelectedIndex = 0
            Settings.KryptonComboBox4.SelectedIndex = 1
            Settings.KryptonButton2.PerformClick()
            Assert.False(Settings.Visible)
        End Using
        Dim Game As String = File.ReadAllText(Path.Combine(Folder, "eu_em4.xml"))
        Assert.Contains("key=""volume"" value=""0.7""", Game)
        Assert.Contains("key=""width"" value=""1280""", Game)
        Dim Options As String = File.ReadAllText(Path.Combine(Folder, "options.xml"))
        Assert.Contains("""render_distance"">400.0<", Options)
        Assert.Contains("""weather"">0<", Options)
        ' Opened again, the dialog reads the numbers it wrote ("400.0") as the entries chosen.
        Using Settings As New Launcher.SettingsForm
            Settings.Show()
            Assert.Equal(7, Settings.KryptonTrackBar1.Value)
            Assert.Equal({2, 0, 1}, {Settings.KryptonComboBox2.SelectedIndex, Settings.KryptonComboBox3.SelectedIndex, Settings.KryptonComboBox4.SelectedIndex})
        End Using
    End Sub

    <Fact>
    Public Sub UACFormAndHelpAssistantOpenAndClose()
        Using UAC As New Launcher.UACForm
            UAC.Show()
            Assert.Contains("Schreibrechte", UAC.KryptonLabel2.Text)
            UAC.KryptonButton1.PerformClick()
            Assert.False(UAC.Visible)
        End Using
        Using Help As New Launcher.HelpAssistant
            Help.Show()
            ' The help assistant is a wizard whose NextButton carries the finish text; pressing it
            ' closes the assistant.
            Dim Finish As Button = CType(Help.Controls.Find("NextButton", True).Single(), Button)
            Assert.Equal("Beenden (Nicht betätigen)", Finish.Text)
            Finish.PerformClick()
            Assert.False(Help.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub RatingWindowIsShownOnce()
        ' The flag is reset first, so only the OK button can have set it to True.
        Launcher.My.MySettings.Default.FeedbackShown = False
        Using Rating As New Launcher.RatingWindow
            Rating.Show()
            Rating.OKButton.PerformClick()
        End Using
        Assert.True(Launcher.My.MySettings.Default.FeedbackShown)
    End Sub

    <Fact>
    Public Sub GameIsFoundThroughTheUninstallEntriesOrInAFolder()
        Const Uninstall As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
        ' A GUID in the entry name keeps it apart from any other uninstall entry, and the Finally
        ' block removes it even when an assertion fails.
        Dim EntryName As String = "Tests-" & Guid.NewGuid().ToString("N")
        Assert.False(Launcher.Emergency.IsInstalledInPath(Folder))
        ' An empty file with the game's executable name is enough for the folder check to find the
        ' game.
        File.WriteAllText(Path.Combine(Folder, "Emergency 4.exe"), "")
        Assert.True(Launcher.Emergency.IsInstalledInPath(Folder))

        Using Entry As RegistryKey = Registry.LocalMachine.CreateSubKey(Uninstall & "\" & EntryName)
            Entry.SetValue("DisplayName", "Emergency 4")
            Entry.SetValue("InstallLocation", Folder)
        End Using
        Try
            Assert.Equal(Folder, Launcher.Emergency.GetEM4Path())
            Assert.True(Launcher.Emergency.IsInstalled)
            ' IsInstalled turns False once the executable is gone, although the uninstall entry
            ' still points at the folder.
            File.Delete(Path.Combine(Folder, "Emergency 4.exe"))
            Assert.False(Launcher.Emergency.IsInstalled)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(Uninstall & "\" & EntryName)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub
End Class
