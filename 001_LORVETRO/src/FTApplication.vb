Imports LORVETRO.SystemComponents
Imports System.IO
Imports System.Xml
Imports System.Globalization
Imports FT.DrawFunctions
Imports System.Drawing.Drawing2D
Public Class FTApplication

    Public Sub New(ByVal ApplicationName As String, ByVal ApplicationVersion As Version, ByVal Developer As String, ByVal DevYear As Integer, ByVal CheckForUpdates As Boolean, ByVal MustUpdate As Boolean, ByVal CreateAppDir As Boolean, ByVal ClearAppDir As Boolean, ByVal IsMultilingual As Boolean, Optional ByVal OriginalLangFile As String = "Main.ftl", Optional ByVal LastLanguageFile As String = "")
        Application.EnableVisualStyles()
        Me.CurrentEXEPath = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"

        Me.ApplicationName = ApplicationName
        Me.ApplicationVersion = ApplicationVersion
        Me.Developer = Developer
        Me.CheckUpdate = CheckForUpdates
        Me.MustUpdate = MustUpdate
        Me.Year = DevYear

        Me.vAppDataDir = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "" & Developer.Replace("!", "") & "^" & ApplicationName.Replace("!", "").Replace("]", "").Replace(".", "").Replace("/", "")
        Me.CreateAppDir = CreateAppDir
        If ClearAppDir Then
            Try
                Directory.Delete(Me.vAppDataDir, True)
            Catch
            End Try
        End If

        Try
            For Each dir As String In Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "", System.IO.SearchOption.TopDirectoryOnly)
                Dim di As New DirectoryInfo(dir)
                If DateDiff(DateInterval.Day, di.LastWriteTime, Now) > 3 Then
                    Try
                        Directory.Delete(di.FullName, True)
                    Catch ex As Exception
                    End Try
                End If
            Next
        Catch
        End Try
        Try
            Dim TempFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & ""
            If Directory.Exists(TempFolder) Then
                Directory.Delete(TempFolder, True)
            End If
        Catch
        End Try


        If IsMultilingual Then
            If Not Directory.Exists(My.Application.Info.DirectoryPath & "") Then Throw New Exception("")
            If Not File.Exists(My.Application.Info.DirectoryPath & "" + OriginalLangFile) Then Throw New Exception("" + OriginalLangFile + "")
            Dim LastLanguageFileFound As Boolean = False
            For Each LangFilePath As String In System.IO.Directory.GetFiles(My.Application.Info.DirectoryPath & "")
                Try
                    Dim lf = New Language.LanguageFile(LangFilePath, Me)
                    AddHandler lf.LanguageChanged, AddressOf Me.LangChanged
                    Me.Languages.Add(lf)
                    If System.IO.Path.GetFileName(LangFilePath) = LastLanguageFile Then
                        LastLanguageFileFound = True
                        Me.CurrentLanguage = lf
                    ElseIf LangFilePath = LastLanguageFile Then
                        LastLanguageFileFound = True
                        Me.CurrentLanguage = lf
                    End If
                Catch ex As Exception
                End Try
            Next
            If LastLanguageFileFound = False Then
                Dim OSLanguageFound As Boolean = False
                Dim OSLangName As String = CultureInfo.CurrentCulture.EnglishName
                For Each lf As Language.LanguageFile In Me.Languages
                    If lf.OSLanguages.Contains(OSLangName) Then
                        OSLanguageFound = True
                        Me.CurrentLanguage = lf
                    End If
                Next
                If OSLanguageFound = False Then
                    Dim DefaultLanguageFileFound As Boolean = False
                    For Each lf As Language.LanguageFile In Me.Languages
                        If System.IO.Path.GetFileName(lf.FileName) = OriginalLangFile Then
                            DefaultLanguageFileFound = True
                            Me.CurrentLanguage = lf
                        End If
                    Next
                    If DefaultLanguageFileFound = False Then
                        Throw New Exception("")
                    End If
                End If
            End If
        End If

        AddHandler FTWBbplaced.WebsiteLoaded, AddressOf UpdateAPIbplacedLoaded
        AddHandler FTWBbplaced.WebsiteLoadingFailed, AddressOf UpdateAPIbplacedLoadingFailed

        AddHandler FTWBftwebsite.WebsiteLoaded, AddressOf UpdateAPIftwebsiteLoaded
        AddHandler FTWBftwebsite.WebsiteLoadingFailed, AddressOf UpdateAPIftwebsiteLoadingFailed

        If CheckForUpdates Then
            FTWBbplaced.LoadWebsite("https://launch.example/project/" & ApplicationName & "/version/" & ApplicationVersion.ToString, "", 3 * 1000)
            FTWBftwebsite.LoadWebsite("https://api.updates.example/Projects/XMLAPI.ashx?ApplicationName=" & ApplicationName & "&ApplicationVersion=" & ApplicationVersion.ToString, "", 3 * 1000)
        End If

    End Sub

    'EXE Pfad
    Public CurrentEXEPath As String

    'Versions, Developer, Name, Jahr
    Public ApplicationName As String
    Public ApplicationVersion As Version
    Public Developer As String


    Private vAppDataDir As String = ""
    Public ReadOnly Property AppDataDir As String
        Get
            If Me.CreateAppDir Then
                Try
                    Directory.CreateDirectory(Me.vAppDataDir)
                Catch
                End Try
            End If
            Return Me.vAppDataDir
        End Get
    End Property
    Private CreateAppDir As Boolean = False
    Public Year As Integer

    'Update überprüfen
    Public CheckUpdate As Boolean
    Public MustUpdate As Boolean
    Private FTWBbplaced As New WebBackgroundWorker("", "")
    Private FTWBftwebsite As New WebBackgroundWorker("", "")
    Private UpdateBplacedSuccess As Boolean = False
    Private UpdateBplacedFailed As Boolean = False
    Private UpdateBplacedResult As String = ""
    Private UpdateFTWebsiteSuccess As Boolean = False
    Private UpdateFTWebsiteFailed As Boolean = False
    Private UpdateFTWebsiteResult As String = ""
    Private Sub UpdateAPIbplacedLoaded(ByVal SourceCode As String)
        Me.UpdateBplacedSuccess = True
        Me.UpdateBplacedResult = SourceCode
        If Me.UpdateFTWebsiteSuccess Then
            If Me.UpdateFTWebsiteResult = SourceCode Then
                Me.HandleUpdateXML(SourceCode)
            Else
                Try
                    If NetworkFunctions.GetHTMLCode("https://api.updates.example/Projects/GeneralReady.ashx", 2 * 1000) = "Ready" Then
                        Me.HandleUpdateXML(Me.UpdateFTWebsiteResult)
                    Else
                        Me.HandleUpdateXML(SourceCode)
                    End If
                Catch ex As Exception
                    Me.HandleUpdateXML(SourceCode)
                End Try
            End If
        ElseIf Me.UpdateFTWebsiteFailed Then
            Me.HandleUpdateXML(SourceCode)
        End If
    End Sub
    Private Sub UpdateAPIbplacedLoadingFailed(ByVal ex As Exception)
        Me.UpdateBplacedFailed = True
        If Me.UpdateFTWebsiteSuccess Then
            Me.HandleUpdateXML(Me.UpdateFTWebsiteResult)
        End If
    End Sub
    Private Sub UpdateAPIftwebsiteLoaded(ByVal SourceCode As String)
        Me.UpdateFTWebsiteSuccess = True
        Me.UpdateFTWebsiteResult = SourceCode
        If Me.UpdateBplacedSuccess Then
            If Me.UpdateBplacedResult = SourceCode Then
                Me.HandleUpdateXML(SourceCode)
            Else
                Try
                    If NetworkFunctions.GetHTMLCode("https://api.updates.example/Projects/GeneralReady.ashx", 2 * 1000) = "Ready" Then
                        Me.HandleUpdateXML(SourceCode)
                    Else
                        Me.HandleUpdateXML(Me.UpdateBplacedResult)
                    End If
                Catch ex As Exception
                    Me.HandleUpdateXML(Me.UpdateBplacedResult)
                End Try
            End If
        ElseIf Me.UpdateBplacedFailed Then
            Me.HandleUpdateXML(SourceCode)
        End If
    End Sub
    Private Sub UpdateAPIftwebsiteLoadingFailed(ByVal ex As Exception)
        Me.UpdateFTWebsiteFailed = True
        If Me.UpdateBplacedSuccess Then
            Me.HandleUpdateXML(Me.UpdateBplacedResult)
        End If
    End Sub
    Private Sub HandleUpdateXML(ByVal SourceCode As String)
        If Not SourceCode = "" Then
            Try
                Dim language As String = System.Globalization.CultureInfo.CurrentCulture.EnglishName
                Dim xml As XmlDocument = New XmlDocument()
                xml.XmlResolver = Nothing
                xml.LoadXml(SourceCode)
                Dim appNode As XmlNode = xml.FirstChild()
                Dim appVersion As String = appNode.Attributes.GetNamedItem("version").Value
                Dim appURL As String = appNode.Attributes.GetNamedItem("url").Value
                Dim UpdateSize As Integer = NetworkFunctions.GetHttpFileSize(appURL)
                Dim changelog As String = ""
                Dim i As Integer = 0
                For Each changeNode As XmlNode In appNode.ChildNodes
                    Dim version As String = changeNode.Attributes.GetNamedItem("version").Value
                    Dim rawhtml As String = changeNode.Attributes.GetNamedItem("changes").Value
                    Dim html As String = ""
                    If rawhtml.Contains("'ņɌ̢") Then
                        If language.Contains("German") Then
                            html = rawhtml.Substring(0, rawhtml.IndexOf("'ņɌ̢"))
                        Else
                            html = rawhtml.Substring(rawhtml.IndexOf("'ņɌ̢") + 4)
                        End If
                    Else
                        html = rawhtml
                    End If
                    If i > 0 Then
                        changelog &= vbNewLine
                    End If
                    If language.Contains("German") Then
                        changelog &= "<html>" & version & "</html>" & html.Replace("!Ţɧ̤", "å").Replace("!łɇ̤", "@").Replace("!Ŗɇ̤", "Ý").Replace("!Ŷɧ̤", "ý").Replace("!Ōɇ̤", "×").Replace("!Ŭɧ̤", "÷")
                    Else
                        changelog &= "<html>" & version & "</html>" & html
                    End If
                    i += 1
                Next
                Dim uf As New AeroUpdateForm(Me, appURL, appVersion, UpdateSize, changelog)
                uf.ShowDialog()
                If Me.MustUpdate Then
                    System.Diagnostics.Process.GetCurrentProcess().Kill()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public ReadOnly Property CopyrightString
        Get
            If Me.Year < Now.Year Then
                Return ("©" & Me.Year.ToString & "," & Now.Year.ToString & "!" + Me.Developer)
            Else
                Return ("©" & Now.Year.ToString & "!" + Me.Developer)
            End If
        End Get
    End Property

    'Sprachlich differenzieren
    Public HasInternet As Boolean
    Public Languages As New List(Of Language.LanguageFile)
    Public CurrentLanguage As Language.LanguageFile
    Public Event LanguageChanged()
    Private Sub LangChanged()
        RaiseEvent LanguageChanged()
    End Sub
    Public HardwareID As String

    'AllesHandler
    Public Function HandleException(Exception As Exception)
        Dim exc As New AeroExceptionForm(Me, Exception)
        exc.ShowDialog()
    End Function


End Class
