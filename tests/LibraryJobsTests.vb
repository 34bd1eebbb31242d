Imports System.Globalization
Imports LORVETRO
Imports LORVETRO.SystemComponents

''' <summary>LORVETRO's jobs as a caller uses them.</summary>
Public Class LibraryJobsTests
    Implements IDisposable
    Private ReadOnly Folder As String = Scratch.NewFolder()
    ''' <summary>
    ''' Shared by all tests in the class, so the AppDataDir it provides stays the same between them.
    ''' </summary>
    Private Shared ReadOnly App As New FTApplication("Tests", New Version(1, 0), "Tests", 2011, False, False, True, False, False)
    ''' <summary>
    ''' 200,000 ASCII characters encode to exactly 200,000 UTF-8 bytes, the length the update and
    ''' download tests expect.
    ''' </summary>
    Private ReadOnly Body As Byte() = Text.Encoding.UTF8.GetBytes(New String("x"c, 200000))

    Public Sub New()
        ' Download and worker events are posted through this context, so they only arrive while
        ' PumpUntil pumps messages.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    <Fact>
    Public Sub ExceptionFormShowsTheErrorAndItsTwoWaysOut()
        Dim Thrown As Exception = Nothing
        ' The exception is thrown and caught, not just created, so it gets a stack trace, and the
        ' form's text then contains this test method's name.
        Try
            Throw New InvalidOperationException("kaputt")
        Catch ex As Exception
            Thrown = ex
        End Try
        Using Closer As New DialogCloser, Form As New AeroExceptionForm(App, Thrown)
            Form.Show()
            Assert.StartsWith("kaputt", Form.RichTextBox1.Text)
            Assert.Contains(NameOf(ExceptionFormShowsTheErrorAndItsTwoWaysOut), Form.RichTextBox1.Text)
            Form.AeroCommandLink2.PerformClick()
            ' Without MSApp.exe on the PATH, the second link only shows a message that mentions
            ' it.
            Assert.Contains("MSA", Closer.All)
            ' With MSApp.exe on the PATH it is started, the error text as its arguments.
            Dim Script As String = Path.Combine(Folder, "MSApp.exe"), Arguments As String = Path.Combine(Folder, "args.txt")
            ' A shell script named MSApp.exe records the arguments it was given in args.txt; chmod
            ' makes it executable so Process.Start can run it.
            File.WriteAllText(Script, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Arguments & """" & vbLf)
            Process.Start("chmod", "+x " & Script).WaitForExit()
            Dim SearchPath As String = Environment.GetEnvironmentVariable("PATH")
            ' Putting the scratch folder first on the PATH makes that script the one found. The
            ' old PATH is restored in Finally, because the variable is process-wide and later
            ' tests depend on it.
            Environment.SetEnvironmentVariable("PATH", Folder & Path.PathSeparator & SearchPath)
            Try
                Form.AeroCommandLink2.PerformClick()
                PumpUntil(Function() File.Exists(Arguments), 10)
                Assert.Contains("kaputt", File.ReadAllText(Arguments))
            Finally
                Environment.SetEnvironmentVariable("PATH", SearchPath)
            End Try
            ' The report goes to the crash-report host, which cannot be reached here: the failure is shown.
            Form.AeroCommandLink1.PerformClick()
            ' The first dialog was the MSApp message, so a count of two means the report's failure
            ' message has appeared.
            PumpUntil(Function() Closer.Seen.Count = 2)
            Assert.Contains("download", Closer.Seen.Last())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateFormDownloadsAndAsksBeforeStopping()
        ' The closer answers every dialog with Yes, which is how the stop question on Back gets
        ' confirmed.
        Using Server As New LocalServer(Body), Closer As New DialogCloser(DialogResult.Yes)
            ' The URL, version, size and notes given here are what the form shows, and the size
            ' matches the 200,000 bytes the local server sends.
            Using Form As New AeroUpdateForm(App, Server.Url & "New.exe", "2.0", 200000, "Neu: alles")
                Form.Show()
                Assert.Contains("2.0", Form.Label3.Text)
                Assert.Equal("Neu: alles", Form.RichTextBox1.Text)
                CType(Form.Controls.Find("NextButton", True).Single(), Button).PerformClick()
                ' The downloaded file is no program: starting it fails, and that is shown.
                PumpUntil(Function() Closer.Seen.Count = 1)
                ' The bar at 100 and a file of 200,000 bytes in AppDataDir show that the whole
                ' body arrived before the start failed.
                Assert.Equal(100, Form.ProgressBar1.Value)
                Assert.Equal(200000, New FileInfo(App.AppDataDir & "/New_Version.exe").Length)
                ' Back asks about stopping the update download; once that is answered Yes, the
                ' wizard returns to its first page.
                CType(Form.Controls.Find("BackButton", True).Single(), Button).PerformClick()
                Assert.Contains("update download", Closer.All)
                Assert.Same(Form.WizardPage1, Form.AeroWizardControl1.SelectedPage)
                ' The page names are hidden strings (blank): page 1 counts as page 2 and downloads once more.
                PumpUntil(Function() Closer.Seen.Count = 3)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DownloadsFromALocalServer()
        Using Server As New LocalServer(Body)
            Dim Downloader As New FileDownloader()
            Dim Percent As Integer = 0, Done As Boolean = False
            ' ProgressChanged passes the percentage, and ProgressCompleted fires once the file is
            ' complete.
            AddHandler Downloader.ProgressChanged, Sub(P) Percent = P
            AddHandler Downloader.ProgressCompleted, Sub() Done = True
            Downloader.DownloadFile(Server.Url, Path.Combine(Folder, "a.bin"))
            ' DownloadFile returns while the download still runs, and a second call during that
            ' time throws instead of queueing.
            Assert.True(Downloader.IsBusy)
            Assert.Throws(Of Exception)(Function() Downloader.DownloadFile(Server.Url, Path.Combine(Folder, "b.bin")))
            PumpUntil(Function() Done)
            Assert.Equal(100, Percent)
            Assert.False(Downloader.IsBusy)
            Assert.Equal(Body.Length, New FileInfo(Path.Combine(Folder, "a.bin")).Length)
            ' A download that fails is not reported as completed.
            Done = False
            ' Port 1 on the loopback refuses the connection. The downloader stops being busy, but
            ' it must not raise ProgressCompleted.
            Downloader.DownloadFile("http://127.0.0.1:1/", Path.Combine(Folder, "f.bin"))
            PumpUntil(Function() Not Downloader.IsBusy)
            Assert.False(Done)

            ' The NetworkFunctions calls return only once the file is written. The two ToDir
            ' variants return the path they saved to, which is read back and compared byte for
            ' byte.
            NetworkFunctions.DownloadFile(Server.Url, Path.Combine(Folder, "c.bin"))
            Assert.Equal(Body, File.ReadAllBytes(Path.Combine(Folder, "c.bin")))
            Assert.Equal(Body, File.ReadAllBytes(NetworkFunctions.DownloadFileToDir(Server.Url & "d.bin", Folder)))
            Assert.Equal(Body, File.ReadAllBytes(NetworkFunctions.DownloadFileToAppDir(App, Server.Url & "e.bin")))
            ' GetHTMLCode and GetHttpFileSize send hidden HTTP method names, which no server takes.
            Assert.ThrowsAny(Of Exception)(Function() NetworkFunctions.GetHTMLCode(Server.Url))
            Assert.ThrowsAny(Of Exception)(Function() NetworkFunctions.GetHttpFileSize(Server.Url))
        End Using
    End Sub

    <Fact>
    Public Sub WebBackgroundWorkerTellsTheBodyOrTheFailure()
        Using Server As New LocalServer(Text.Encoding.UTF8.GetBytes("Ready"))
            Dim Loaded As String = Nothing, Failed As Exception = Nothing
            Dim Worker As New WebBackgroundWorker()
            ' WebsiteLoaded passes the response body, and WebsiteLoadingFailed passes the
            ' exception.
            AddHandler Worker.WebsiteLoaded, Sub(Source) Loaded = Source
            AddHandler Worker.WebsiteLoadingFailed, Sub(Ex) Failed = Ex
            Worker.LoadWebsite(Server.Url, "a=1")
            PumpUntil(Function() Loaded IsNot Nothing)
            Assert.Equal("Ready", Loaded)

            Dim Broken As New WebBackgroundWorker()
            AddHandler Broken.WebsiteLoadingFailed, Sub(Ex) Failed = Ex
            ' A second worker, started with the one-argument overload against a refused port, must
            ' report a WebException.
            Broken.LoadWebsite("http://127.0.0.1:1/")
            PumpUntil(Function() Failed IsNot Nothing)
            Assert.IsAssignableFrom(Of Net.WebException)(Failed)
        End Using
    End Sub

    <Fact>
    Public Sub ImagesAreResizedKeepingOrIgnoringTheirShape()
        Using Wide As New Bitmap(100, 50)
            Using G As Graphics = Graphics.FromImage(Wide)
                G.Clear(Color.Red)
            End Using
            ' Keeping the shape, the 100 × 50 picture's longer side becomes 64, so the other side
            ' becomes 32. ResizeImage, by contrast, stretches to exactly 30 × 20.
            Assert.Equal(New Size(64, 32), ImageFunctions.GetSize(Wide, 64))
            Assert.Equal(New Size(30, 20), ImageFunctions.ResizeImage(Wide, 30, 20).Size)
            ' Fitted into 64 × 64, the picture is 64 × 32 on a blue background. Pixel (32, 5) lies
            ' in the blue margin and pixel (32, 32) lies in the red picture.
            Dim Square As Bitmap = ImageFunctions.ResizeImageWithoutStretching(Wide, 64, 64, Color.Blue)
            Assert.Equal(Color.Blue.ToArgb(), Square.GetPixel(32, 5).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), Square.GetPixel(32, 32).ToArgb())
            ' With a 5-pixel border on a 40 × 40 result, pixel (2, 20) lies in the transparent
            ' border, with alpha 0, and the centre pixel is red.
            Dim Framed As Bitmap = ImageFunctions.ResizeImageWithBorder(Wide, 40, 40, 5)
            Assert.Equal(0, Framed.GetPixel(2, 20).A)
            Assert.Equal(Color.Red.ToArgb(), Framed.GetPixel(20, 20).ToArgb())
        End Using
        Using Server As New LocalServer(File.ReadAllBytes(MakePng()))
            Assert.Equal(New Size(10, 10), ImageFunctions.LoadImageFromUrl(Server.Url).Size)
        End Using
    End Sub

    Private Function MakePng() As String
        Dim Png As String = Path.Combine(Folder, "p.png")
        Using Picture As New Bitmap(10, 10)
            Picture.Save(Png, Imaging.ImageFormat.Png)
        End Using
        Return Png
    End Function

    <Fact>
    Public Sub FileFunctionsMeasureFilesAndFolders()
        ' The units and separators are hidden strings and stay in the output.
        Assert.Equal("500/Ĳȱ!GŽɷͧѲ", FileFunctions.GetFormattedSize(500))
        ' The inputs step by powers of 1024: 1536 bytes is 1.5 units, and 3 × 1048576 and 5 ×
        ' 1073741824 give whole numbers of the next two units. Only the number in front is meant
        ' to be read here.
        Assert.Equal("1.5/Ĳȱ!IŃ", FileFunctions.GetFormattedSize(1536))
        Assert.Equal("3/Ĳȱ!OŃ", FileFunctions.GetFormattedSize(3 * 1048576L))
        Assert.Equal("5/Ĳȱ!EŃ", FileFunctions.GetFormattedSize(5 * 1073741824L))

        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        File.WriteAllText(Path.Combine(Folder, "a.txt"), "abc")
        File.WriteAllText(Path.Combine(Folder, "sub", "b.txt"), "defgh")
        Assert.Equal(3, FileFunctions.GetFileSize(Path.Combine(Folder, "a.txt")))
        ' The well-known MD5 of "abc", written as dash-separated lowercase hex bytes.
        Assert.Equal("90-01-50-98-3c-d2-4f-b0-d6-96-3f-7d-28-e1-7f-72", FileFunctions.GetFileMD5(Path.Combine(Folder, "a.txt")))
        ' Without recursion only a.txt (3 bytes) is counted; with recursion sub/b.txt (5 bytes) is
        ' added, giving 8. The file counts follow the same way, 1 and 2.
        Assert.Equal(3, FileFunctions.GetDirectorySize(Folder, False))
        Assert.Equal(8, FileFunctions.GetDirectorySize(Folder, True))
        Assert.Equal(1, FileFunctions.CountFilesInDirectory(Folder, False))
        Assert.Equal(2, FileFunctions.CountFilesInDirectory(Folder, True))
        ' WriteStringToTempFile takes its file name from GenerateRandomString without special characters, whose
        ' character set is a hidden string (""): it fails in both overloads.
        Assert.ThrowsAny(Of Exception)(Function() FileFunctions.WriteStringToTempFile(App, "Text"))
        Assert.ThrowsAny(Of Exception)(Function() FileFunctions.WriteStringToTempFile(Folder, "Text"))
    End Sub

    <Fact>
    Public Sub FormsAndControlsWork()
        Using Taskbar As New Windows7Form
            ' The taskbar is not supported here, so the features stay off whether or not the form
            ' is shown, and the progress calls have no visible effect.
            Assert.False(Taskbar.Windows7FeaturesAvaible)
            Taskbar.Windows7SetProgressBarValue(5, 10)
            Taskbar.Show()
            Taskbar.Windows7SetProgressBarState(Microsoft.WindowsAPICodePack.Taskbar.TaskbarProgressBarState.Normal)
            Assert.False(Taskbar.Windows7FeaturesAvaible)
        End Using
        Using Form As New RibbonForm
            Form.Show()
            Assert.Contains(Form.Ribbon, Form.Controls.Cast(Of Control))
            Assert.Contains(Form.ContentPanel, Form.Controls.Cast(Of Control))
            Form.StatusItemText = "Bereit"
            Form.CopyrightItemText = "(c)"
            Dim Strip As StatusStrip = Form.Controls.OfType(Of StatusStrip).Single()
            ' The two status texts land in the status strip's items in this order.
            Assert.Equal({"Bereit", "(c)"}, Strip.Items.Cast(Of ToolStripItem).Select(Function(I) I.Text))

            Dim Search As New SearchBox With {.SearchString = ""}
            Dim Events As New List(Of String)
            AddHandler Search.BeginSearch, Sub() Events.Add("begin")
            AddHandler Search.Search, Sub() Events.Add("search")
            AddHandler Search.EndSearch, Sub() Events.Add("end")
            Form.ContentPanel.Controls.Add(Search)
            ' OnEnter and OnLeave are protected members of Control, so they are called through
            ' reflection; the box never gets real focus in a form that is not active.
            Dim Raise = Sub(Name As String) GetType(Control).GetMethod(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Search, {EventArgs.Empty})
            Raise("OnEnter")
            Search.Text = "Wache"
            Assert.True(Search.IsSearchMode)
            Search.Text = ""
            Raise("OnLeave")
            Assert.False(Search.IsSearchMode)
            ' Pins the exact order of events that entering, typing, clearing and leaving produce,
            ' including the search raised after the end.
            Assert.Equal({"begin", "search", "search", "search", "end", "search"}, Events)
            Assert.NotNull(Search.ButtonSpecs.Single().Image)

            ' Each control is drawn into a bitmap, so its painting code runs at least once without
            ' throwing.
            For Each Painted As Control In {New CommandLink.AeroCommandLink With {.HeaderText = "Kopf", .DescriptionText = "Text", .Image = New Bitmap(16, 16)}, New DialogTitle With {.Text = "Titel"}, New DialogButtonBarPanel}
                Painted.Size = New Size(200, 50)
                Using Canvas As New Bitmap(200, 50)
                    Painted.DrawToBitmap(Canvas, New Rectangle(0, 0, 200, 50))
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub WizardButtonsFollowTheCulture()
        ' The culture belongs to the thread and all tests share one thread, so the original is put
        ' back in Finally.
        Dim Before As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            ' Each wizard reads the current culture when it is created, so a new one is made after
            ' each change.
            Assert.Equal("Weiter", New AeroWizardControl().NextButtonText)
            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("fr-FR")
            Assert.Equal("Terminer", New AeroWizardControl().FinishButtonText)
            Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
            Assert.Equal("Cancel", New AeroWizardControl().CancelButtonText)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Before
        End Try
    End Sub

    <Fact>
    Public Sub SmallHelpers()
        Assert.True(ArrayFunctions.Contains({1, 2, 3}, 2))
        ' An Integer is looked for in a String array, and the types differing just gives False.
        Assert.False(ArrayFunctions.Contains({"a"}, 1))
        ' Encrypting twice gives back the input, so Encrypt is its own inverse.
        Assert.Equal("Wache", StringFunctions.Encrypt(StringFunctions.Encrypt("Wache")))
        ' "aa" is counted at offsets 0, 1 and 2 of "aaaa", so overlapping matches count: 3, not 2.
        Assert.Equal(3, StringFunctions.CountTextInString("aa", "aaaa"))
        Assert.Equal("Text", New StreamReader(StringFunctions.StringToStream("Text")).ReadToEnd())
        Dim Random As String = StringFunctions.GenerateRandomString(8, 8)
        Assert.Equal(8, Random.Length)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        ProcessFunctions.Wait(100)
        ' 90 rather than 100 ms leaves room for the coarseness of the timer.
        Assert.True(Watch.ElapsedMilliseconds >= 90)
        Assert.Equal(32, HardwareFunctions.GetHardwareID("x").Length)
        ' The autorun key and the code file's root element are hidden strings: both fail here.
        Assert.ThrowsAny(Of Exception)(Function() RegistryFunctions.ExistAutorun("Tests"))
        Assert.ThrowsAny(Of Exception)(Function() CodeFunctions.AnalyseCodeFile(Path.Combine(Folder, "none.vb")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the scratch folder is removed; the shared App and its AppDataDir stay for the other
        ' tests.
        Directory.Delete(Folder, True)
    End Sub
End Class
