' Stand-in for SevenZipSharp (namespace SevenZip), which no registry here serves: the archive work is
' handed on to the 7z program of Debian's package p7zip-full. Paths written with backslashes are turned
' into this system's separator before 7z sees them.
Imports System.IO
Imports System.Threading

Namespace SevenZip

    Public Enum OutArchiveFormat
        SevenZip
        Zip
    End Enum

    Public Enum CompressionLevel
        None = 0
        Fast = 1
        Low = 3
        Normal = 5
        High = 7
        Ultra = 9
    End Enum

    Public Class PercentDoneEventArgs
        Inherits EventArgs
        Public ReadOnly Property PercentDone As Byte

        Public Sub New(PercentDone As Byte)
            Me.PercentDone = PercentDone
        End Sub
    End Class

    Public Class ProgressEventArgs
        Inherits PercentDoneEventArgs

        Public Sub New(PercentDone As Byte)
            MyBase.New(PercentDone)
        End Sub
    End Class

    Public MustInherit Class SevenZipBase
        ''' <summary>Nothing to load: the work is done by the 7z program.</summary>
        Public Shared Sub SetLibraryPath(Path As String)
        End Sub

        Protected Shared Function LocalPath(Path As String) As String
            Return Path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        ''' <summary>Runs 7z with the arguments; each percentage it prints goes to Progress. Throws on failure.</summary>
        Protected Shared Sub Run7z(Arguments As String, Optional Progress As Action(Of Byte) = Nothing)
            Dim Info As New ProcessStartInfo("7z", Arguments & " -bsp1") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using Proc As Process = Process.Start(Info)
                Dim Errors As String = ""
                Dim ErrorReader As New Thread(Sub() Errors = Proc.StandardError.ReadToEnd())
                ErrorReader.Start()
                Dim Output As New Text.StringBuilder
                Dim Line As String = Proc.StandardOutput.ReadLine()
                While Line IsNot Nothing
                    Output.AppendLine(Line)
                    Dim Match = Text.RegularExpressions.Regex.Match(Line, "(\d+)%")
                    If Match.Success AndAlso Progress IsNot Nothing Then Progress(CByte(Match.Groups(1).Value))
                    Line = Proc.StandardOutput.ReadLine()
                End While
                Proc.WaitForExit()
                ErrorReader.Join()
                If Proc.ExitCode <> 0 Then Throw New IOException("7z: " & Errors & Output.ToString())
            End Using
        End Sub

        Protected Shared Function Quote(Path As String) As String
            Return """" & LocalPath(Path) & """"
        End Function
    End Class

    Public Class SevenZipCompressor
        Inherits SevenZipBase
        Public Property ArchiveFormat As OutArchiveFormat = OutArchiveFormat.SevenZip
        Public Property CompressionLevel As CompressionLevel = CompressionLevel.Normal
        Private ReadOnly TempFolderPath As String

        Public Sub New(TempFolderPath As String)
            Me.TempFolderPath = TempFolderPath
        End Sub

        ''' <summary>Packs the contents of Directory (with its subfolders when Recursion) into ArchiveName.</summary>
        Public Sub CompressDirectory(Directory As String, ArchiveName As String, Recursion As Boolean)
            Dim Format As String = If(ArchiveFormat = OutArchiveFormat.Zip, "zip", "7z")
            Run7z("a -t" & Format & " -mx=" & CInt(CompressionLevel) & If(Recursion, " -r", " -r-") & " -w" & Quote(TempFolderPath) & " " & Quote(ArchiveName) & " " & Quote(Path.Combine(LocalPath(Directory), "*")))
        End Sub
    End Class

    Public Class SevenZipExtractor
        Inherits SevenZipBase
        Implements IDisposable
        Public Event Extracting As EventHandler(Of ProgressEventArgs)
        Public Event ExtractionFinished As EventHandler(Of EventArgs)
        Private ReadOnly ArchiveName As String
        Private ReadOnly Password As String

        Public Sub New(ArchiveName As String, Optional Password As String = "")
            Me.ArchiveName = ArchiveName
            Me.Password = Password
        End Sub

        Public Sub ExtractArchive(Directory As String)
            Run7z("x -y -p""" & Password & """ -o" & Quote(Directory) & " " & Quote(ArchiveName), Sub(Percent) RaiseEvent Extracting(Me, New ProgressEventArgs(Percent)))
            RaiseEvent ExtractionFinished(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Extracts on a worker thread; Extracting and ExtractionFinished are raised from there.</summary>
        Public Sub BeginExtractArchive(Directory As String)
            ThreadPool.QueueUserWorkItem(Sub() ExtractArchive(Directory))
        End Sub

        ''' <summary>7z holds no handle between calls: nothing to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
