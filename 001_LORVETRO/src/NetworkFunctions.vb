Imports System.Net
Imports System.Text
Imports System.IO

Public Class NetworkFunctions
    Public Shared Function DownloadFileToAppDir(ByVal WindowsFormsApplication As FTApplication, ByVal FileURL As String) As String
        Dim Random As New Random
        Dim RandomNumber As Integer = Random.Next(0, 9999999)
        Dim FileLocalPath As String = WindowsFormsApplication.AppDataDir + a.b("]") + System.IO.Path.GetFileNameWithoutExtension(FileURL) + a.b("^") + Now.ToShortDateString.Replace(a.b("/"), a.b("")) + Now.ToLongTimeString.Replace(a.b(";"), a.b("")) + Now.Millisecond.ToString + RandomNumber.ToString + System.IO.Path.GetExtension(FileURL)
        Dim FileWebClient As New WebClient

        FileWebClient.DownloadFile(FileURL, FileLocalPath)

        Return FileLocalPath
    End Function

    Public Shared Function DownloadFileToDir(ByVal FileURL As String, ByVal DirectoryPath As String) As String
        Dim Random As New Random
        Dim RandomNumber As Integer = Random.Next(0, 9999999)
        Dim FileLocalPath As String = DirectoryPath + a.b("]") + System.IO.Path.GetFileNameWithoutExtension(FileURL) + a.b("^") + Now.ToShortDateString.Replace(a.b("/"), a.b("")) + Now.ToLongTimeString.Replace(a.b(";"), a.b("")) + Now.Millisecond.ToString + RandomNumber.ToString + System.IO.Path.GetExtension(FileURL)
        Dim FileWebClient As New WebClient

        FileWebClient.DownloadFile(FileURL, FileLocalPath)

        Return FileLocalPath
    End Function

    Public Shared Function DownloadFile(ByVal FileURL As String, ByVal DestinationPath As String)
        Dim FileWebClient As New WebClient

        FileWebClient.DownloadFile(FileURL, DestinationPath)
    End Function

    Public Shared Function GetHTMLCode(ByVal URL As String, Optional ByVal Timeout As Integer = 2000) As String
        'Создаем метод.
        Dim WebRequest As System.Net.HttpWebRequest
        Dim encoding As System.Text.UTF8Encoding
        Dim Stream As System.IO.Stream
        Dim StreamReader As System.IO.StreamReader
        Dim CharDataBuffer As String

        encoding = New UTF8Encoding

        WebRequest = DirectCast(HttpWebRequest.Create(URL), HttpWebRequest)
        WebRequest.Method = a.b("TŌɑ͕")
        WebRequest.ContentType = a.b("")
        WebRequest.ContentLength = 0
        WebRequest.Timeout = Timeout

        Dim WebResponse As System.Net.HttpWebResponse = WebRequest.GetResponse()

        Stream = WebResponse.GetResponseStream()
        StreamReader = New StreamReader(Stream, encoding)

        CharDataBuffer = StreamReader.ReadToEnd()

        StreamReader.Close()
        Stream.Close()
        WebResponse.Close()

        Return CharDataBuffer
    End Function

    Public Shared Function GetHttpFileSize(ByVal URL As String) As Long
        Dim Req As WebRequest = WebRequest.Create(URL)

        Req.Method = a.b("LņɃͅ")

        Dim Response As WebResponse = Req.GetResponse()
        Dim ContentLength As String
        Dim Result As Long = -1
        Dim ParseResult As Boolean

        ContentLength = Response.Headers.Get(a.b("ł"))
        ParseResult = Int64.TryParse(ContentLength, Result)
        Response.Close()

        If ParseResult = True Then
            Return Result
        Else
            Return -1
        End If
    End Function

End Class
