' Runs a WPF launcher window that finds a game folder (remembered in My.Settings.LastEM4Path),
' checks write access to it, and then either installs a downloadable package or compares a stored
' version with one fetched from the network. Installing is a chain of events: StartDownload asks a
' server through WebBackgroundWorker, DownloadServerLoaded parses the reply and starts a
' FileDownloader, DownloadCompleted extracts the archive with SevenZipExtractor, and
' SevenZip_Finished hands off to Upgrade. Upgrade and Update run UpdateWorker off the UI thread,
' and its completion handler stores the version and plays the start-page storyboard. Starting the
' game copies data in through DataWorker, launches the process, waits on ProcessWorker and copies
' data back when the process exits. Option Compare Text makes every string = and <> in this file
' case-insensitive, including the extension filter and the two-character prefixes in the delete
' list.
Option Compare Text
Imports FT.DynamicLoc
Imports FT.MainLibrary.Munich
Imports SevenZip
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Telerik.Windows.Controls
Imports System.IO
Imports System.Security.Cryptography
Imports AeroWizard
Imports FT.MainLibrary.Munich.WebBackgroundWorker

Public Class MainWindow

    ''' <summary>
    ''' Full paths of the screenshot files found in Window_Loaded; the slideshow picks from this
    ''' list.
    ''' </summary>
    Dim Screenshots As New List(Of String)
    ''' <summary>
    ''' Index of the screenshot on screen, or -1 before the first one is shown; Storyboard_Completed
    ''' uses it to avoid showing the same image twice in a row.
    ''' </summary>
    Dim LastScreenshotIndex As Integer = -1
    ''' <summary>
    ''' StartDownload and SevenZip_Finished each replace this with a new instance, so this first
    ''' instance never has handlers attached.
    ''' </summary>
    Dim FTDownloadServerWorker As New WebBackgroundWorker(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
    ''' <summary>
    ''' Filled from the first usable field of the server reply, but only while it still equals its
    ''' initial decoded value; SevenZip_Finished appends it to its follow-up request.
    ''' </summary>
    Dim DownloadID As String = StringDecoder.DecodeString("")
    Dim UpdateWorker As New BackgroundWorker
    ''' <summary>
    ''' One worker serves both copy directions; InstallERSDATA and UninstallERSDATA swap its DoWork
    ''' handler before each run.
    ''' </summary>
    Dim DataWorker As New BackgroundWorker
    ''' <summary>
    ''' Waits for the launched game process off the UI thread; unlike the other workers, its
    ''' handlers are attached once in the constructor.
    ''' </summary>
    Dim ProcessWorker As New BackgroundWorker
    Dim UninstallWorker As New BackgroundWorker
    ''' <summary>
    ''' Version text fetched in HandleModCheck; UpdateWorker_ProgressChanged writes it to disk after
    ''' a fully successful update.
    ''' </summary>
    Dim CurrentVersionString As String = StringDecoder.DecodeString("")
    ''' <summary>
    ''' Set by StartGameButton_Click so that the next DataWorker completion launches the game;
    ''' DATAWorker_ProgressChanged clears it after every run.
    ''' </summary>
    Dim StartAfterDataWorker As Boolean = False
    Dim EmergencyProcess As New Process

    Public Sub LoadLanguage()

    End Sub

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The 1280 minimum is applied only when the primary screen is at least that wide, so the
        ' window can still fit on smaller screens.
        If SystemParameters.FullPrimaryScreenWidth >= 1280 Then
            MinWidth = 1280
        End If

        ' Without WorkerReportsProgress, the ReportProgress call in ProcessWorker_DoWork would
        ' throw InvalidOperationException.
        ProcessWorker.WorkerReportsProgress = True
        AddHandler ProcessWorker.DoWork, AddressOf ProcessWorker_DoWork
        AddHandler ProcessWorker.ProgressChanged, AddressOf ProcessWorker_ProgressChanged
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Private Sub Storyboard_Completed(sender As Object, e As EventArgs)
        ' Draws again until the index differs from the last one. For example, with three
        ' screenshots and a last index of 1, a draw of 1 is rejected and a draw of 0 or 2 is kept.
        Dim RandomNumber As Integer = New Random().Next(0, Screenshots.Count)
        Do Until RandomNumber <> LastScreenshotIndex
            RandomNumber = New Random().Next(0, Screenshots.Count)
        Loop
        LastScreenshotIndex = RandomNumber
        ScreenshotImage.Source = ImageFunctions.LoadBitmapImageFromFile(Screenshots(LastScreenshotIndex))
        ' Restarts the animation resource so that the newly loaded image is shown.
        BeginStoryboard(Resources(StringDecoder.DecodeString("")))
    End Sub

    ''' <summary>
    ''' Fills the screenshot list and starts the slideshow, then resolves the game folder. A saved
    ''' path is checked again with Emergency.IsInstalledInPath; with no saved path,
    ''' Emergency.IsInstalled is tried and its path is saved. If both fail, NoEM4FoundToDoList is
    ''' shown, which StartButton_Click reads as the signal to open a folder browser.
    ''' </summary>
    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded

        ' Enumerates Screenshots and saves them in memory
        For Each Screenshot As String In Directory.GetFiles(Path.GetDirectoryName(My.Application.FTApplication.CurrentEXEPath) & StringDecoder.DecodeString(""))
            ' Keeps only files whose extension matches the decoded constant; because of Option
            ' Compare Text, the match ignores case.
            If Path.GetExtension(Screenshot) = StringDecoder.DecodeString("") Then
                Screenshots.Add(Screenshot)
            End If
        Next

        ' Repeats of a storyboard don't work... So I just add more to have them random.
        If Screenshots.Count > 1 Then
            ' The slideshow starts only with at least two images, and the first image is always
            ' index 0 rather than a random one.
            LastScreenshotIndex = 0
            ScreenshotImage.Source = ImageFunctions.LoadBitmapImageFromFile(Screenshots(LastScreenshotIndex))
            BeginStoryboard(Resources(StringDecoder.DecodeString("")))
        End If


        ' A saved path that still equals the decoded default means no folder has been chosen yet.
        If My.Settings.LastEM4Path = StringDecoder.DecodeString("") Then
            If Emergency.IsInstalled = True Then
                ' Saving at once means the next launch takes the else branch and checks this path
                ' directly instead of searching again.
                My.Settings.LastEM4Path = Emergency.GetEM4Path()
                My.Settings.Save()
                HandleEM4Found()
            Else
                StartButton.Content = StringDecoder.DecodeString("")
                NoEM4FoundToDoList.Visibility = Windows.Visibility.Visible
            End If
        Else
            If Not Emergency.IsInstalledInPath(My.Settings.LastEM4Path) Then
                StartButton.Content = StringDecoder.DecodeString("")
                NoEM4FoundToDoList.Visibility = Windows.Visibility.Visible
            Else
                HandleEM4Found()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tests write access by deleting any leftover probe file, writing a new one and deleting it.
    ''' Any exception in these steps shows UACForm modally, and execution then continues. After
    ''' that, whether a subfolder exists decides between the version check in HandleModCheck and the
    ''' not-installed state, whose to-do list makes StartButton_Click start a download.
    ''' </summary>
    Private Sub HandleEM4Found()
        Try
            ' Removing an existing probe file first makes the write below test creating a file,
            ' not just overwriting one.
            If File.Exists(My.Settings.LastEM4Path & StringDecoder.DecodeString("")) Then
                File.Delete(My.Settings.LastEM4Path & StringDecoder.DecodeString(""))
            End If
            '' Test Write Access
            File.WriteAllText(My.Settings.LastEM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
            If File.Exists(My.Settings.LastEM4Path & StringDecoder.DecodeString("")) Then
                File.Delete(My.Settings.LastEM4Path & StringDecoder.DecodeString(""))
            End If
        Catch ex As Exception
            'Reject
            Dim DeleteAccessForm As New UACForm
            ' ShowDialog blocks until the form closes; the folder check below runs whatever the
            ' form did.
            DeleteAccessForm.ShowDialog()
        End Try
        ' This subfolder's presence decides whether the package counts as installed.
        If Directory.Exists(My.Settings.LastEM4Path & StringDecoder.DecodeString("")) Then
            'install/uninstall game
            HandleModCheck()
        Else
            'Reject
            NoEM4FoundToDoList.Visibility = Windows.Visibility.Collapsed
            ' Switches from the browse state to the install state; a later click on StartButton
            ' then calls StartDownload.
            StartButton.Content = StringDecoder.DecodeString("")
            NotInstalledToDoList.Visibility = Windows.Visibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' What the button does depends on which to-do list is visible, checked in this order: browse
    ''' for the folder, install, then retry after a server failure. If none is visible, the click
    ''' does nothing.
    ''' </summary>
    Private Sub StartButton_Click(sender As Object, e As RoutedEventArgs)
        If NoEM4FoundToDoList.Visibility = Windows.Visibility.Visible Then
            'Search for EM4
            Dim SelectEM4Path As New Windows.Forms.FolderBrowserDialog
            SelectEM4Path.Description = My.Application.FTApplication.CurrentLanguage.GetValue(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
            SelectEM4Path.ShowNewFolderButton = False
            ' The dialog reopens after each rejected folder until a valid folder is picked or the
            ' dialog is cancelled. A valid folder is saved before HandleEM4Found so that the write
            ' probe uses the new path.
            Do While SelectEM4Path.ShowDialog() = Windows.Forms.DialogResult.OK
                If Emergency.IsInstalledInPath(SelectEM4Path.SelectedPath) = True Then
                    'EM4 found
                    My.Settings.LastEM4Path = SelectEM4Path.SelectedPath
                    My.Settings.Save()
                    HandleEM4Found()
                    Exit Do
                Else
                    'EM4 not found
                    MessageBox.Show(My.Application.FTApplication.CurrentLanguage.GetValue(StringDecoder.DecodeString(""), StringDecoder.DecodeString("")), StringDecoder.DecodeString(""), MessageBoxButton.OK, MessageBoxImage.Warning)
                End If
            Loop

        ElseIf NotInstalledToDoList.Visibility = Windows.Visibility.Visible Then
            StartDownload()
        ElseIf NoDLServerToDoList.Visibility = Windows.Visibility.Visible Then
            ' NoDLServerToDoList is shown by DownloadServerFailed, so this branch is a retry of
            ' the same download.
            StartDownload()
        End If
    End Sub

    Private Sub InstallERS(sender As Object, e As MouseButtonEventArgs) Handles TextBlock1.MouseLeftButtonUp
        ' A second entry into the same download chain, triggered by clicking a text block.
        StartDownload()
    End Sub

    ''' <summary>
    ''' Creates a new worker for each attempt, so handlers from earlier attempts are not attached to
    ''' this request. The result arrives through WebsiteLoaded or WebsiteLoadingFailed, with 10000
    ''' passed as the timeout. The busy indicator stays indeterminate until DownloadServerLoaded
    ''' switches it to a percentage.
    ''' </summary>
    Private Sub StartDownload()
        FTDownloadServerWorker = New WebBackgroundWorker(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
        AddHandler FTDownloadServerWorker.WebsiteLoaded, AddressOf DownloadServerLoaded
        AddHandler FTDownloadServerWorker.WebsiteLoadingFailed, AddressOf DownloadServerFailed
        FTDownloadServerWorker.LoadWebsite(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), 10000)
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.Content = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = True
        RadBusyIndicator.IsBusy = True


    End Sub

    ''' <summary>
    ''' Splits the reply on semicolons and assigns each field to the first variable that still holds
    ''' its initial value, in this order: DownloadID, Version, Size, DownloadURL, LogoURL,
    ''' DownloadSize, then NewVersion for every field after that. Fields three to six are
    ''' Base64-decoded. For example, the reply "a;b;c;d;e;f;g" gives DownloadID a, Version b, Size
    ''' decode(c), DownloadURL decode(d), LogoURL decode(e), DownloadSize decode(f) and NewVersion
    ''' g. If DownloadID is already set from an earlier call, the first field goes to Version
    ''' instead.
    ''' </summary>
    Private Sub DownloadServerLoaded(ByVal SourceCode As String)

        Dim Version As String = StringDecoder.DecodeString("")
        Dim Size As String
        Dim LogoURL As String
        Dim DownloadURL As String

        Dim DownloadSize As Int64 = 0
        Dim NewVersion As Int64

        LogoURL = StringDecoder.DecodeString("")
        Size = StringDecoder.DecodeString("")
        DownloadURL = StringDecoder.DecodeString("")

        DownloadSize = 0
        NewVersion = -1

        For Each tmpstring As String In SourceCode.Split(CChar(";"))
            'String;String
            If tmpstring <> StringDecoder.DecodeString("") Then
                If DownloadID = StringDecoder.DecodeString("") Then
                    DownloadID = tmpstring
                ElseIf Version = StringDecoder.DecodeString("") Then
                    Version = tmpstring
                ElseIf Size = StringDecoder.DecodeString("") Then
                    Size = StringFunctions.Base64Decode(tmpstring)
                ElseIf DownloadURL = StringDecoder.DecodeString("") Then
                    DownloadURL = StringFunctions.Base64Decode(tmpstring)
                ElseIf LogoURL = StringDecoder.DecodeString("") Then
                    LogoURL = StringFunctions.Base64Decode(tmpstring)
                ElseIf DownloadSize = 0 Then
                    DownloadSize = Convert.ToInt64(StringFunctions.Base64Decode(tmpstring))
                Else
                    NewVersion = Convert.ToInt32(tmpstring)
                End If
            End If
        Next

        'Update UI
        Dim LogoSP As New StackPanel
        LogoSP.Margin = New Thickness(10)
        Dim Label As New Label
        Label.Content = StringDecoder.DecodeString("") & Version
        LogoSP.Children.Add(Label)
        Dim LogoImg As New Image
        ' A logo that fails to load is ignored; the image stays empty and the download still
        ' starts.
        Try
            LogoImg.Source = ImageFunctions.LoadBitmapImageFromUrl(LogoURL)
        Catch ex As Exception
        End Try
        ' Fixed 468 by 60 size, so the layout stays the same whether or not the logo loaded.
        LogoImg.Width = 468
        LogoImg.Height = 60
        LogoImg.Margin = New Thickness(5)
        LogoImg.HorizontalAlignment = Windows.HorizontalAlignment.Left
        LogoSP.Children.Add(LogoImg)
        RadBusyIndicator.Visibility = Windows.Visibility.Visible
        RadBusyIndicator.Content = LogoSP
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = False
        RadBusyIndicator.IsBusy = True
        RadBusyIndicator.ProgressValue = 0

        ' FileDownloader reports percent changes through DownloadChanged and completion through
        ' DownloadCompleted.
        Dim DrareRenDownloader As New FileDownloader(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
        AddHandler DrareRenDownloader.ProgressChanged, AddressOf Me.DownloadChanged
        AddHandler DrareRenDownloader.ProgressCompleted, AddressOf Me.DownloadCompleted
        ' The file is saved under AppDataDir; DownloadCompleted opens the archive from that same
        ' folder.
        DrareRenDownloader.DownloadFile(DownloadURL, My.Application.FTApplication.AppDataDir & StringDecoder.DecodeString(""))

        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Normal
    End Sub

    ''' <summary>
    ''' Replaces the install to-do list with the server-failure list, so the next StartButton click
    ''' retries.
    ''' </summary>
    Private Sub DownloadServerFailed(Exception As Exception)
        RadBusyIndicator.IsBusy = False
        RadBusyIndicator.Visibility = Windows.Visibility.Collapsed
        NotInstalledToDoList.Visibility = Windows.Visibility.Collapsed
        NoDLServerToDoList.Visibility = Windows.Visibility.Visible
    End Sub

    ''' <summary>
    ''' The download fills the first 80% of the bar. At 50% done, ProgressValue is 40 and the
    ''' taskbar value is 0.4, because the taskbar expects a value from 0 to 1. The title shows the
    ''' raw download percent.
    ''' </summary>
    Private Sub DownloadChanged(ByVal Percent As Decimal)
        RadBusyIndicator.ProgressValue = Convert.ToDouble(Percent) * 0.8
        Me.Title = StringDecoder.DecodeString("") & Percent.ToString & StringDecoder.DecodeString("")
        TaskbarItemInfo.ProgressValue = (Convert.ToDouble(Percent) * 0.8) * 0.01
    End Sub

    ''' <summary>
    ''' Makes sure the target subfolder under the game path exists. It then points SevenZip at a
    ''' native library beside the executable, which must happen before the extractor is created, and
    ''' starts extraction. The second constructor argument is the archive password parameter of
    ''' SevenZipExtractor.
    ''' </summary>
    Private Sub DownloadCompleted()
        'DrareRen Downloaded
        Dim DataPath As String = My.Settings.LastEM4Path
        Dim DataPath2 As String = DataPath & StringDecoder.DecodeString("")
        If Not Directory.Exists(DataPath2) Then
            Directory.CreateDirectory(DataPath2)
        End If
        SevenZipBase.SetLibraryPath(Path.GetDirectoryName(My.Application.FTApplication.CurrentEXEPath) & StringDecoder.DecodeString(""))

        Dim zip As New SevenZipExtractor(My.Application.FTApplication.AppDataDir & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))

        AddHandler zip.Extracting, AddressOf SevenZip_ProgressChanged
        AddHandler zip.ExtractionFinished, AddressOf SevenZip_Finished
        ' BeginExtractArchive returns at once; progress arrives through Extracting and completion
        ' through ExtractionFinished.
        zip.BeginExtractArchive(DataPath2)
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")

    End Sub

    Private Sub SevenZip_ProgressChanged(ByVal sender As Object, ByVal e As SevenZip.ProgressEventArgs)
        ' Extraction fills the last 20% of the bar. At PercentDone 50 the value is 80 + Round(10)
        ' = 90, and the taskbar value is 0.9. The title shows only the extraction percent.
        RadBusyIndicator.ProgressValue = 80 + Math.Round(0.2 * e.PercentDone, 0)
        TaskbarItemInfo.ProgressValue = (80 + Math.Round(0.2 * e.PercentDone, 0)) / 100
        Me.Title = StringDecoder.DecodeString("") & e.PercentDone.ToString & StringDecoder.DecodeString("")
    End Sub

    ''' <summary>
    ''' Clears all progress display and sends a request with DownloadID appended, using a new worker
    ''' with no handlers and a timeout of 3000, so its reply is not read. It then runs Upgrade on
    ''' top of the extracted files.
    ''' </summary>
    Private Sub SevenZip_Finished(ByVal sender As Object, ByVal e As EventArgs)
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.None
        Me.Title = StringDecoder.DecodeString("")
        RadBusyIndicator.IsBusy = False
        RadBusyIndicator.Visibility = Windows.Visibility.Collapsed
        FTDownloadServerWorker = New WebBackgroundWorker(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
        FTDownloadServerWorker.LoadWebsite(StringDecoder.DecodeString("") & DownloadID, StringDecoder.DecodeString(""), 3000)
        Upgrade()
    End Sub

    ''' <summary>
    ''' Reads the stored version file and transforms its text with AESEncode, using the same key and
    ''' parameters as the AESDecode call in UpdateWorker_ProgressChanged, which writes this file. A
    ''' missing or unreadable file leaves the initial value, which leads to Upgrade. Otherwise the
    ''' current version is fetched with a 2000 timeout: a mismatch runs Update, and a network
    ''' failure leaves Update False, so the start page opens with the installed files.
    ''' </summary>
    Private Sub HandleModCheck()
        Dim CurrentVersionShort As String = StringDecoder.DecodeString("")

        Try
            CurrentVersionShort = StringFunctions.AESEncode(System.IO.File.ReadAllText(My.Settings.LastEM4Path & StringDecoder.DecodeString("")), StringDecoder.DecodeString(""), 1, 1, 2, 0, 5, 6, 2, 7)
        Catch
        End Try

        If CurrentVersionShort = StringDecoder.DecodeString("") Then
            Upgrade()
        Else
            Dim Update As Boolean = False
            Try
                CurrentVersionString = NetworkFunctions.GetHTMLCode(StringDecoder.DecodeString(""), 2000)
                If CurrentVersionShort <> CurrentVersionString Then
                    Update = True
                End If
            Catch ex As Exception
            End Try

            If Update Then
                Me.Update()
            Else
                Me.GoToStartPage()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Shows an indeterminate busy state and runs UpdateWorker on the game path plus a suffix.
    ''' RunWorkerAsync throws InvalidOperationException if the worker is still running, so this
    ''' method must not run again before UpdateWorker_ProgressChanged finishes.
    ''' </summary>
    Private Sub Upgrade()
        RadBusyIndicator.Visibility = Windows.Visibility.Visible
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.Content = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = True
        RadBusyIndicator.IsBusy = True
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Indeterminate
        StartButton.Content = StringDecoder.DecodeString("")
        UpdateWorker.WorkerReportsProgress = True
        AddHandler Me.UpdateWorker.DoWork, AddressOf Me.UpdateWorker_DoWork
        AddHandler Me.UpdateWorker.ProgressChanged, AddressOf Me.UpdateWorker_ProgressChanged
        Me.UpdateWorker.RunWorkerAsync(My.Settings.LastEM4Path & StringDecoder.DecodeString(""))
    End Sub

    ''' <summary>
    ''' Takes the same steps as Upgrade: a busy display, then UpdateWorker on the same path; the
    ''' same rule against starting it twice applies.
    ''' </summary>
    Private Sub Update()
        RadBusyIndicator.Visibility = Windows.Visibility.Visible
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.Content = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = True
        RadBusyIndicator.IsBusy = True
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Indeterminate
        StartButton.Content = StringDecoder.DecodeString("")
        UpdateWorker.WorkerReportsProgress = True
        AddHandler Me.UpdateWorker.DoWork, AddressOf Me.UpdateWorker_DoWork
        AddHandler Me.UpdateWorker.ProgressChanged, AddressOf Me.UpdateWorker_ProgressChanged
        Me.UpdateWorker.RunWorkerAsync(My.Settings.LastEM4Path & StringDecoder.DecodeString(""))
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches no UI and collects a log in ResultMSG instead. It
    ''' deletes matching subdirectories, with each failure logged rather than fatal, then downloads
    ''' an archive, extracts it into the folder and deletes the archive. If a list file exists, each
    ''' line's two-character prefix chooses file deletion or directory deletion for the path after
    ''' the prefix, and the list is then removed. Any exception outside the inner Try blocks changes
    ''' the result from 100 to 99.
    ''' </summary>
    Private Sub UpdateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim EM4Path As String = CType(e.Argument, String)
        Dim ResultMSG As String = StringDecoder.DecodeString("")
        Dim Progress As Integer = 100
        Try
            ' AllDirectories also returns nested matches; once a parent is deleted, deleting its
            ' listed children fails and is only logged.
            For Each DirectoryString As String In Directory.GetDirectories(EM4Path, StringDecoder.DecodeString(""), SearchOption.AllDirectories)
                Try
                    Directory.Delete(DirectoryString, True)
                    ResultMSG &= StringDecoder.DecodeString("") & DirectoryString & StringDecoder.DecodeString("")
                Catch ex As Exception
                    ResultMSG &= StringDecoder.DecodeString("") & DirectoryString & StringDecoder.DecodeString("") & ex.Message & StringDecoder.DecodeString("")
                End Try
            Next

            NetworkFunctions.DownloadFile(StringDecoder.DecodeString(""), EM4Path & StringDecoder.DecodeString(""))
            ResultMSG &= StringDecoder.DecodeString("")
            SevenZipBase.SetLibraryPath(Path.GetDirectoryName(My.Application.FTApplication.CurrentEXEPath) & StringDecoder.DecodeString(""))
            ' The Using block disposes the extractor, so the archive file is released before
            ' File.Delete below.
            Using zip As New SevenZipExtractor(EM4Path & StringDecoder.DecodeString(""))
                zip.ExtractArchive(EM4Path)
            End Using
            ResultMSG &= StringDecoder.DecodeString("")
            File.Delete(EM4Path & StringDecoder.DecodeString(""))

            ResultMSG &= StringDecoder.DecodeString("") & EM4Path & StringDecoder.DecodeString("")

            If File.Exists(EM4Path & StringDecoder.DecodeString("")) Then
                Dim Lines As Array = File.ReadAllLines(EM4Path & StringDecoder.DecodeString(""))
                For Each Line As String In Lines
                    ResultMSG &= StringDecoder.DecodeString("") & Line & StringDecoder.DecodeString("")
                    ' Lines of two characters or fewer hold no path after the prefix and are
                    ' skipped.
                    If Line.Length > 2 Then
                        If Line.Substring(0, 2) = StringDecoder.DecodeString("") Then
                            Try
                                ' IsInsideFolder refuses entries that resolve outside EM4Path, for
                                ' example ones that climb out with "..".
                                If IsInsideFolder(EM4Path, EM4Path & Line.Substring(2)) Then
                                    File.Delete(EM4Path & Line.Substring(2))
                                    ResultMSG &= StringDecoder.DecodeString("") & EM4Path & Line.Substring(2) & StringDecoder.DecodeString("")
                                Else
                                    ResultMSG &= StringDecoder.DecodeString("")
                                End If
                            Catch ex As Exception
                                ResultMSG &= StringDecoder.DecodeString("")
                            End Try
                        ElseIf Line.Substring(0, 2) = StringDecoder.DecodeString("") Then
                            Try
                                If IsInsideFolder(EM4Path, EM4Path & Line.Substring(2)) Then
                                    Directory.Delete(EM4Path & Line.Substring(2), True)
                                    ResultMSG &= StringDecoder.DecodeString("") & EM4Path & Line.Substring(2) & StringDecoder.DecodeString("")
                                Else
                                    ResultMSG &= StringDecoder.DecodeString("")
                                End If
                            Catch ex As Exception
                                ResultMSG &= StringDecoder.DecodeString("")
                            End Try
                        End If


                    End If
                Next
                File.Delete(EM4Path & StringDecoder.DecodeString(""))
                ResultMSG &= StringDecoder.DecodeString("") & EM4Path & StringDecoder.DecodeString("")
            End If
        Catch ex As Exception
            ResultMSG &= StringDecoder.DecodeString("") & ex.Message & StringDecoder.DecodeString("")
            Progress = 99
        End Try
        ' Reports once, at the end: 100 for success or 99 after a failure. The log passed as
        ' UserState is not read by UpdateWorker_ProgressChanged.
        Me.UpdateWorker.ReportProgress(Progress, ResultMSG)
    End Sub

    ''' <summary>
    ''' Expands both paths with GetFullPath, trims trailing separators from the base and appends
    ''' exactly one, then tests for a case-insensitive prefix. The added separator stops a sibling
    ''' such as C:\Game2\x from matching the base C:\Game. The base itself (C:\Game) returns False
    ''' because it lacks the trailing separator. Empty arguments become ".", so they resolve against
    ''' the current directory.
    ''' </summary>
    Private Function IsInsideFolder(ByVal BaseFolder As String, ByVal TargetPath As String) As Boolean
        Dim FullBase As String = Path.GetFullPath(If(String.IsNullOrEmpty(BaseFolder), ".", BaseFolder)).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim FullTarget As String = Path.GetFullPath(If(String.IsNullOrEmpty(TargetPath), ".", TargetPath))
        Return FullTarget.StartsWith(FullBase, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' DoWork sends only 99 or 100, and both end the busy state and open the start page. Only 100
    ''' writes the version file, so a failed update leaves the old version on disk and
    ''' HandleModCheck tries again next time.
    ''' </summary>
    Private Sub UpdateWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        If e.ProgressPercentage >= 99 Then
            RadBusyIndicator.IsBusy = False
            RadBusyIndicator.Visibility = Windows.Visibility.Collapsed
            TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.None
            If e.ProgressPercentage = 100 Then File.WriteAllText(My.Settings.LastEM4Path & StringDecoder.DecodeString(""), StringFunctions.AESDecode(Me.CurrentVersionString, StringDecoder.DecodeString(""), 1, 1, 2, 0, 5, 6, 2, 7))
            GoToStartPage()
        End If
    End Sub

    Private Sub GoToStartPage()
        ' Plays the storyboard resource that shows the start page.
        Me.BeginStoryboard(Me.Resources(StringDecoder.DecodeString("")))
    End Sub

    ''' <summary>
    ''' Sets up the shared DataWorker for copying data in. Removing the uninstall handler before
    ''' adding the install handler means only one DoWork runs; RemoveHandler does nothing if that
    ''' handler is not attached.
    ''' </summary>
    Private Sub InstallERSDATA()
        RadBusyIndicator.Visibility = Windows.Visibility.Visible
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.Content = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = True
        RadBusyIndicator.IsBusy = True
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Indeterminate
        DataWorker.WorkerReportsProgress = True
        RemoveHandler DataWorker.DoWork, AddressOf Me.DATAUWorker_DoWork
        AddHandler Me.DataWorker.DoWork, AddressOf Me.DATAIWorker_DoWork
        AddHandler Me.DataWorker.ProgressChanged, AddressOf Me.DATAWorker_ProgressChanged
        ' The argument is the bare game path; DoWork builds its subfolders from it.
        Me.DataWorker.RunWorkerAsync(My.Settings.LastEM4Path)
    End Sub

    ''' <summary>
    ''' Mirror of InstallERSDATA: it swaps in the copy-back handler, and DATAWorker_ProgressChanged
    ''' handles completion for both directions.
    ''' </summary>
    Private Sub UninstallERSDATA()
        RadBusyIndicator.Visibility = Windows.Visibility.Visible
        RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
        RadBusyIndicator.Content = StringDecoder.DecodeString("")
        RadBusyIndicator.IsIndeterminate = True
        RadBusyIndicator.IsBusy = True
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Indeterminate
        DataWorker.WorkerReportsProgress = True
        RemoveHandler DataWorker.DoWork, AddressOf Me.DATAIWorker_DoWork
        AddHandler Me.DataWorker.DoWork, AddressOf Me.DATAUWorker_DoWork
        AddHandler Me.DataWorker.ProgressChanged, AddressOf Me.DATAWorker_ProgressChanged
        Me.DataWorker.RunWorkerAsync(My.Settings.LastEM4Path)
    End Sub

    ''' <summary>
    ''' Makes sure the source folder exists, then lists all matching files in it recursively,
    ''' skipping paths that contain the decoded marker. GlobalPath and LocalPath come from replacing
    ''' the source prefix in each path. The first exception ends the loop silently, and completion
    ''' is always reported as 100.
    ''' </summary>
    Private Sub DATAIWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim EM4Path As String = CType(e.Argument, String)

        If Not Directory.Exists(EM4Path & StringDecoder.DecodeString("")) Then
            Directory.CreateDirectory(EM4Path & StringDecoder.DecodeString(""))
        End If

        Dim list As Array = Directory.GetFiles(EM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), SearchOption.AllDirectories)

        Try
            For Each s As String In list
                If Not s.Contains(StringDecoder.DecodeString("")) Then

                    Dim GlobalPath, LocalPath As String
                    GlobalPath = EM4Path & StringDecoder.DecodeString("") & s.Replace(EM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
                    LocalPath = EM4Path & StringDecoder.DecodeString("") & s.Replace(EM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
                    ' The file already at GlobalPath is copied to LocalPath only when LocalPath
                    ' does not exist yet. This way repeated runs keep the first copy made, rather
                    ' than overwriting it with files copied in by an earlier run.
                    If Not File.Exists(LocalPath) Then
                        If File.Exists(GlobalPath) Then
                            If Not Directory.Exists(Path.GetDirectoryName(LocalPath)) Then
                                Directory.CreateDirectory(Path.GetDirectoryName(LocalPath))
                            End If
                            File.Copy(GlobalPath, LocalPath, True)
                        End If

                    End If
                    If Not Directory.Exists(Path.GetDirectoryName(GlobalPath)) Then
                        Directory.CreateDirectory(Path.GetDirectoryName(GlobalPath))
                    End If
                    ' The source file then overwrites GlobalPath, whether or not a copy was made
                    ' above.
                    File.Copy(s, GlobalPath, True)
                End If
            Next
        Catch ex As Exception

        End Try

        Me.DataWorker.ReportProgress(100)

    End Sub

    ''' <summary>
    ''' Copies every file in one folder onto the path derived by the same Replace pattern,
    ''' overwriting it, then deletes a folder recursively if it exists. Any exception ends the work
    ''' silently, and completion is still reported as 100.
    ''' </summary>
    Private Sub DATAUWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim EM4Path As String = CType(e.Argument, String)

        Try
            If Directory.Exists(EM4Path & StringDecoder.DecodeString("")) Then
                Dim list As Array = Directory.GetFiles(EM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), SearchOption.AllDirectories)
                For Each s As String In list
                    File.Copy(s, EM4Path & StringDecoder.DecodeString("") & s.Replace(EM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString("")), True)
                Next
            End If

            If Directory.Exists(EM4Path & StringDecoder.DecodeString("")) Then
                Directory.Delete(EM4Path & StringDecoder.DecodeString(""), True)
            End If

        Catch ex As Exception

        End Try

        Me.DataWorker.ReportProgress(100)
    End Sub

    ''' <summary>
    ''' Handles completion of both DataWorker directions. The game is launched only when
    ''' StartAfterDataWorker is set: the first executable path that exists is started, and
    ''' ProcessWorker then waits for it. The flag is cleared after every run, so the copy-back run
    ''' after the game exits does not launch it again.
    ''' </summary>
    Private Sub DATAWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        RadBusyIndicator.IsBusy = False
        RadBusyIndicator.Visibility = Windows.Visibility.Collapsed
        TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.None
        If StartAfterDataWorker Then
            If File.Exists(My.Settings.LastEM4Path & StringDecoder.DecodeString("")) Then
                EmergencyProcess = Process.Start(My.Settings.LastEM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
                Me.ProcessWorker.RunWorkerAsync(EmergencyProcess)
            ElseIf File.Exists(My.Settings.LastEM4Path & StringDecoder.DecodeString("")) Then
                EmergencyProcess = Process.Start(My.Settings.LastEM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""))
                Me.ProcessWorker.RunWorkerAsync(EmergencyProcess)
            End If
        End If
        StartAfterDataWorker = False
    End Sub

    ''' <summary>
    ''' WaitForExit blocks the worker thread, not the UI. ReportProgress then raises ProgressChanged
    ''' on the UI thread, because the worker was created there.
    ''' </summary>
    Private Sub ProcessWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim Emergency As Process = CType(e.Argument, Process)
        Emergency.WaitForExit()
        Me.ProcessWorker.ReportProgress(100)
    End Sub

    Private Sub ProcessWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' After the game exits, data is copied back; the rating window is shown only while
        ' FeedbackShown is False.
        UninstallERSDATA()
        If Not My.Settings.FeedbackShown Then
            Dim RF As New RatingWindow
            RF.ShowDialog()
        End If
    End Sub

    Private Sub StartGameButton_Click(sender As Object, e As RoutedEventArgs)
        ' The flag must be set before InstallERSDATA starts the worker, so
        ' DATAWorker_ProgressChanged sees it.
        StartAfterDataWorker = True
        InstallERSDATA()
    End Sub

    ''' <summary>
    ''' Opens a decoded target through the shell; failures are ignored. TallaLia and Telerik below
    ''' work the same way.
    ''' </summary>
    Private Sub EMForum(sender As Object, e As MouseButtonEventArgs)
        Try
            Process.Start(StringDecoder.DecodeString(""))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TallaLia(sender As Object, e As MouseButtonEventArgs)
        Try
            Process.Start(StringDecoder.DecodeString(""))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Telerik(sender As Object, e As MouseButtonEventArgs)
        Try
            Process.Start(StringDecoder.DecodeString(""))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub About(sender As Object, e As MouseButtonEventArgs)
        Dim AboutForm As New AboutForm
        AboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only Yes continues; No and Cancel both do nothing. RemoveHandler before AddHandler keeps
    ''' exactly one DoWork subscription across repeated clicks.
    ''' </summary>
    Private Sub RemoveERS(sender As Object, e As MouseButtonEventArgs)
        If Windows.Forms.MessageBox.Show(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            RadBusyIndicator.Visibility = Windows.Visibility.Visible
            RadBusyIndicator.BusyContent = StringDecoder.DecodeString("")
            RadBusyIndicator.Content = StringDecoder.DecodeString("")
            RadBusyIndicator.IsIndeterminate = True
            RadBusyIndicator.IsBusy = True
            TaskbarItemInfo.ProgressState = Shell.TaskbarItemProgressState.Indeterminate
            UninstallWorker.WorkerReportsProgress = True
            RemoveHandler UninstallWorker.DoWork, AddressOf Me.UninstallWorker_DoWork
            AddHandler Me.UninstallWorker.DoWork, AddressOf Me.UninstallWorker_DoWork
            AddHandler Me.UninstallWorker.ProgressChanged, AddressOf Me.UninstallWorker_ProgressChanged
            Me.UninstallWorker.RunWorkerAsync(My.Settings.LastEM4Path)
        End If
    End Sub

    Private Sub UninstallWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim EM4Path As String = CType(e.Argument, String)
        Try
            ' Deletes a subfolder recursively. On failure, the exception travels as UserState
            ' together with progress 99.
            Directory.Delete(EM4Path & StringDecoder.DecodeString(""), True)
            UninstallWorker.ReportProgress(100)
        Catch ex As Exception
            UninstallWorker.ReportProgress(99, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a warning that includes the folder path on 99, or an information message otherwise.
    ''' Either way the application then shuts down, so the window never returns to its normal state
    ''' after a removal.
    ''' </summary>
    Private Sub UninstallWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        If e.ProgressPercentage = 99 Then
            Windows.Forms.MessageBox.Show(StringDecoder.DecodeString("") & My.Settings.LastEM4Path & StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
        Else
            Windows.Forms.MessageBox.Show(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End If
        Application.Current.Shutdown()
    End Sub

    Private Sub ManageAddOns(sender As Object, e As MouseButtonEventArgs)
        ' Shows a message only; no add-on handling happens here.
        Windows.Forms.MessageBox.Show(StringDecoder.DecodeString(""), StringDecoder.DecodeString(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

    End Sub

    Private Sub Settings(sender As Object, e As MouseButtonEventArgs)
        Dim SettingsForm As New SettingsForm
        SettingsForm.ShowDialog()
    End Sub

    Private Sub SupportAssistant(sender As Object, e As MouseButtonEventArgs)
        Dim HelpAssistant As New HelpAssistant
        HelpAssistant.ShowDialog()
    End Sub
End Class
