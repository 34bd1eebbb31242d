Imports System.ComponentModel
Imports System.Reflection
Imports System.Xml
Imports ElsaNo.Emergency.DrareRen.AddOnPacker
Imports Packer = ElsaNo.Emergency.DrareRen.AddOnPacker

''' <summary>The AddOnPacker's jobs, through MainForm's own code, started as the program starts it.</summary>
Public Class AddOnPackerTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets a scratch folder
    ''' of its own, which Dispose deletes with everything written into it.
    ''' </summary>
    Private ReadOnly Folder As String = Scratch.NewFolder()
    Private ReadOnly Form As MainForm

    ''' <summary>
    ''' Each test gets a freshly shown MainForm, but the packer's My.Application is shared by all
    ''' tests, so its startup runs at most once per test run.
    ''' </summary>
    Public Sub New()
        Dim App As Packer.My.MyApplication = Packer.My.MyProject.Application
        If App.FTApplication Is Nothing Then
            ' Calls the private Startup handler through reflection, with the application as sender
            ' and no event arguments; FTApplication is set from then on, and later tests skip this
            ' step.
            GetType(Packer.My.MyApplication).GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, {App, Nothing})
        End If
        ' BackgroundWorker and the form's asynchronous code post their callbacks to the current
        ' SynchronizationContext; with the Windows Forms one they reach this thread's message
        ' loop, which PumpUntil then drains.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Form = New MainForm()
        Form.Show()
    End Sub

    ''' <summary>
    ''' A blank 120 × 80 PNG is enough: the form only needs a real image file to load as a
    ''' thumbnail.
    ''' </summary>
    Private Function MakeImage(Name As String) As String
        Dim Image As String = Path.Combine(Folder, Name)
        Using Picture As New Bitmap(120, 80)
            Picture.Save(Image, Imaging.ImageFormat.Png)
        End Using
        Return Image
    End Function

    Private Function MakeFile(Name As String, Content As String) As String
        Dim FilePath As String = Path.Combine(Folder, Name)
        File.WriteAllText(FilePath, Content)
        Return FilePath
    End Function

    ''' <summary>
    ''' Writes each path exactly as given into a MapFile or ConfigFile attribute under the
    ''' AddOn_Info root, so a test can refer to files that do not exist.
    ''' </summary>
    Private Function MakeProject(Images As String(), Files As String()) As String
        Dim Project As String = Path.Combine(Folder, "project.xml")
        File.WriteAllText(Project, "<AddOn_Info><Info Title=""Feuerwache"" Author=""Anna"" Version=""1.2"" Web=""http://example.org"" Description=""Neue Wache"" /><Map>" &
            String.Concat(Images.Select(Function(I) "<MapFile File=""" & I & """ />")) & "</Map><Configuration>" &
            String.Concat(Files.Select(Function(F) "<ConfigFile File=""" & F & """ />")) & "</Configuration></AddOn_Info>")
        Return Project
    End Function

    <Fact>
    Public Sub StartsWithItsMainWindow()
        Assert.True(Form.Visible)
        Assert.Equal("ERS Berlin AddOnPacker", Form.Text)
        ' The first remove button starts disabled because nothing in the image list is selected
        ' yet.
        Assert.False(Form.ToolStripButton4.Enabled)
        Assert.True(Directory.Exists(Packer.My.MyProject.Application.FTApplication.AppDataDir))
    End Sub

    <Fact>
    Public Sub OpenedProjectFillsFieldsAndListsAndSavesBack()
        Dim Image As String = MakeImage("wache.png")
        Dim Config As String = MakeFile("wache.xml", "<config />")
        Form.OpenFile(MakeProject({Image}, {Config}))

        Assert.Equal("Feuerwache", Form.KryptonTextBox1.Text)
        Assert.Equal("Neue Wache", Form.KryptonRichTextBox1.Text)
        ' The list item's Tag keeps the full source path, while the ImageList holds a thumbnail:
        ' the 120 × 80 picture is shown at 64 × 64.
        Assert.Equal(Image, Form.ListView1.Items(0).Tag)
        Assert.Equal(New Size(64, 64), Form.ImageList1.Images(0).Size)
        Assert.Equal(Config, Form.ListView2.Items(0).Text)
        Assert.Equal(3, Form.ListView2.Items(0).SubItems.Count)

        ' Only the author field is changed, so the saved file must show the new author next to the
        ' paths that were read.
        Form.KryptonTextBox2.Text = "Ben"
        Dim Saved As String = Path.Combine(Folder, "saved.xml")
        Using Closer As New DialogCloser
            Form.SaveFile(Saved)
            ' Saving confirms with a message box, which the closer dismisses; the check only needs
            ' the confirmation word somewhere in its text.
            Assert.Contains("gespeichert", Closer.All)
        End Using
        Dim Xml As New XmlDocument
        Xml.Load(Saved)
        Assert.Equal("Ben", Xml.SelectSingleNode("/AddOn_Info/Info/@Author").Value)
        Assert.Equal(Image, Xml.SelectSingleNode("/AddOn_Info/Map/MapFile/@File").Value)
        Assert.Equal(Config, Xml.SelectSingleNode("/AddOn_Info/Configuration/ConfigFile/@File").Value)
    End Sub

    <Fact>
    Public Sub OpeningWarnsOfMissingMapAndConfigFiles()
        Dim Missing As String = Path.Combine(Folder, "gone.png")
        Using Closer As New DialogCloser
            Form.OpenFile(MakeProject({Missing}, {MakeFile("a.cfg", "a")}))
            Form.OpenFile(MakeProject({MakeImage("b.png")}, {Path.Combine(Folder, "gone.cfg")}))
            Form.OpenFile(MakeProject({Missing}, {Path.Combine(Folder, "gone.cfg")}))
            Assert.Equal(3, Closer.Seen.Count)
            Assert.Contains("Einige Bilder des Add-On-Projekts", Closer.Seen(0))
            Assert.Contains("Einige Dateien des Add-On-Projekts", Closer.Seen(1))
            Assert.Contains("Einige Bilder und Dateien", Closer.Seen(2))
        End Using
        Assert.Empty(Form.ListView1.Items)
        Assert.Empty(Form.ListView2.Items)
    End Sub

    <Fact>
    Public Sub FileThatIsNoProjectIsRefused()
        ' A root element other than AddOn_Info is refused with a plain Exception, not a subclass,
        ' and the check is on its exact message.
        Dim Failure = Assert.Throws(Of Exception)(Function() Form.OpenFile(MakeFile("other.xml", "<other><Info /></other>")))
        Assert.Equal("Die Datei ist kein Add-On-Projekt.", Failure.Message)
    End Sub

    <Fact>
    Public Sub RemoveButtonsFollowTheSelection()
        Form.OpenFile(MakeProject({MakeImage("c.png"), MakeImage("d.png")}, {MakeFile("c.cfg", "c"), MakeFile("d.cfg", "d")}))
        Form.ListView1.Items(0).Selected = True
        ' Selecting an item enables the matching remove button. Removing the selected item leaves
        ' nothing selected, so the button is disabled again.
        Assert.True(Form.ToolStripButton4.Enabled)
        Form.ToolStripButton4.PerformClick()
        Assert.Single(Form.ListView1.Items)
        Assert.False(Form.ToolStripButton4.Enabled)

        ' Removes the second config file, d.cfg, so c.cfg must be the only one left.
        Form.ListView2.Items(1).Selected = True
        Assert.True(Form.ToolStripButton6.Enabled)
        Form.ToolStripButton6.PerformClick()
        Assert.Equal(Path.Combine(Folder, "c.cfg"), Form.ListView2.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    Private Sub RunArchiveWorker(Target As String)
        ' The target path lives in a private field, which the test sets by reflection before
        ' starting the worker directly.
        GetType(MainForm).GetField("AddOnSaveArchivePath", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Form, Target)
        Form.BackgroundWorker1.RunWorkerAsync(Packer.My.MyProject.Application.FTApplication.AppDataDir)
        PumpUntil(Function() Not Form.BackgroundWorker1.IsBusy)
        ' After the worker stops, a further short pump, whose condition is never true, lets the
        ' posted completion handler and its message box run before the caller checks the text.
        PumpUntil(Function() False, 1)
    End Sub

    <Fact>
    Public Sub ArchiveWorkerPacksStructureFilesAndImages()
        Form.OpenFile(MakeProject({MakeImage("e.png")}, {MakeFile("e.cfg", "e")}))
        Dim Target As String = Path.Combine(Folder, "addon.Addon-FTV2")
        Using Closer As New DialogCloser
            RunArchiveWorker(Target)
            Assert.Contains("erfolgreich erstellt", Closer.All)
        End Using
        ' Lists the finished archive with the system's 7z. The file names carry ^-separated parts,
        ' and the image's parts include two numbers and a .jpeg extension; the pattern accepts
        ' either path separator.
        Dim Listing As String = Process7z("l " & Target)
        Assert.Contains("Structure.xml", Listing)
        Assert.Contains("Files" & Path.DirectorySeparatorChar & "e^", Listing)
        Assert.Matches("Images[/\\]e\^\d+\^\d+\^\.jpeg", Listing)
    End Sub

    <Fact>
    Public Sub ArchiveWorkerReportsFailures()
        ' The config file is deleted after the project is opened, so the worker fails while
        ' packing. The second run then fails because the target folder does not exist, which
        ' brings up a different message.
        Form.OpenFile(MakeProject({}, {MakeFile("f.cfg", "f")}))
        File.Delete(Path.Combine(Folder, "f.cfg"))
        Using Closer As New DialogCloser
            RunArchiveWorker(Path.Combine(Folder, "never.Addon-FTV2"))
            Assert.Contains("Beim Erstellen des Add-Ons ist ein Fehler aufgetreten", Closer.All)
        End Using
        Form.OpenFile(MakeProject({}, {}))
        Using Closer As New DialogCloser
            RunArchiveWorker(Path.Combine(Folder, "no-such-folder", "addon.Addon-FTV2"))
            Assert.Contains("anderen Speicherort", Closer.All)
        End Using
    End Sub

    Private Function Process7z(Arguments As String) As String
        Dim Info As New ProcessStartInfo("7z", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Proc As Process = Process.Start(Info)
            ' Reading standard output to its end before WaitForExit keeps 7z from blocking on a
            ' full output pipe.
            Dim Output As String = Proc.StandardOutput.ReadToEnd()
            Proc.WaitForExit()
            Return Output
        End Using
    End Function

    <Fact>
    Public Sub HelpMenuOpensAboutAndExitCloses()
        Using Closer As New DialogCloser
            Form.ToolStripMenuItem10.PerformClick()
            ' The About dialog opens from the Help menu and is closed by the closer; the Exit item
            ' then hides the main form.
            Assert.StartsWith("AboutForm", Closer.All)
        End Using
        Form.ToolStripMenuItem7.PerformClick()
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub UnhandledExceptionShowsTheCrashDialog()
        Dim App As Packer.My.MyApplication = Packer.My.MyProject.Application
        Using Closer As New DialogCloser
            ' The private UnhandledException handler is invoked by reflection, with an event that
            ' does not ask to exit the application, so the test run goes on after the crash dialog
            ' appears.
            GetType(Packer.My.MyApplication).GetMethod("MyApplication_UnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(App, {App, New ApplicationServices.UnhandledExceptionEventArgs(False, New InvalidOperationException("kaputt"))})
            Assert.StartsWith("AeroExceptionForm", Closer.All)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before the folder is deleted, so its image files can be removed.
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class
