' Sends a POST request on a BackgroundWorker thread and reports either the response text or the
' exception through events. LoadWebsite packs the URL, body, timeout and current credentials into
' an argument object and starts the worker. DoWork performs the request and passes the outcome
' through ReportProgress, whose handler raises WebsiteLoaded or WebsiteLoadingFailed.
' RunWorkerCompleted clears the busy flag, so only one load can run at a time.
Imports System.ComponentModel
Imports System.Net
Imports System.IO
Imports System.Text

Public Class WebBackgroundWorker
    Inherits Component
    ''' <summary>
    ''' The credentials go into the public fields and are read again on each LoadWebsite call.
    ''' </summary>
    Sub New(Optional ByVal Username As String = "", Optional ByVal Password As String = "")
        With FTBW
            .WorkerReportsProgress = True

            AddHandler .ProgressChanged, AddressOf FTBW_ProgressChanged
            AddHandler .DoWork, AddressOf FTBW_DoWork   'Reference to do work event of std background worker
            AddHandler .RunWorkerCompleted, AddressOf FTBW_RunWorkerCompleted
        End With

        Me.Username = Username
        Me.Password = Password

    End Sub

    Public Event WebsiteLoaded(ByVal SourceCode As String)
    Public Event WebsiteLoadingFailed(ByVal Exception As Exception)

    Private CurWorking As Boolean = False

    Private FTBW As New BackgroundWorker
    Private CurURL As String = ""

    Private Class WebsiteLoadArguments
        Public URL As String
        Public POSTData As String
        Public Timeout As Integer

        Public Username As String
        Public Password As String
    End Class
    ''' <summary>
    ''' Throws while a load is running. The credentials are copied at call time, so later changes
    ''' don't reach the running request. The timeout is in milliseconds, so the default of 3000 is
    ''' three seconds.
    ''' </summary>
    Public Function LoadWebsite(ByVal URL As String, Optional ByVal POSTData As String = "", Optional ByVal Timeout As Integer = 3000)
        If (CurWorking = True) Then Throw New Exception("")
        Dim Args As New WebsiteLoadArguments

        With Args
            .URL = URL

            .POSTData = POSTData
            .Timeout = Timeout

            .Username = Me.Username
            .Password = Me.Password
        End With

        FTBW.RunWorkerAsync(Args)

        CurWorking = True
        CurURL = URL
    End Function
    Private Sub FTBW_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim Arg As WebsiteLoadArguments = e.Argument

        Try
            Dim UTF8 As New UTF8Encoding

            Dim Req As HttpWebRequest = WebRequest.Create(Arg.URL)

            ' Credentials are attached only when a user name is set.
            If (Arg.Username <> "") Then Req.Credentials = New NetworkCredential(Arg.Username, Arg.Password)

            ' Always a POST. An empty POSTData sends a zero-length body.
            Req.Method = "POST"
            Req.Timeout = Arg.Timeout

            Dim PostData As Byte() = UTF8.GetBytes(Arg.POSTData)

            Req.ContentType = ""
            Req.ContentLength = PostData.Length

            Using Str As Stream = Req.GetRequestStream
                Str.Write(PostData, 0, PostData.Length)
            End Using

            Dim SC As String
            Using Web As HttpWebResponse = Req.GetResponse, WebStream As Stream = Web.GetResponseStream, Strm As New StreamReader(WebStream, UTF8)
                SC = Strm.ReadToEnd
            End Using

            ' The progress percentage tags the result: 100 carries the response string and 99
            ' carries the exception.
            FTBW.ReportProgress(100, SC)
        Catch ex As Exception
            FTBW.ReportProgress(99, ex)
        End Try

    End Sub
    Private Sub FTBW_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        ' Any percentage other than 99 counts as success.
        If (e.ProgressPercentage = 99) Then
            Dim Ex As Exception = e.UserState

            RaiseEvent WebsiteLoadingFailed(Ex)
        Else
            Dim SC As String = e.UserState

            RaiseEvent WebsiteLoaded(SC)
        End If
    End Sub
    Private Sub FTBW_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        CurWorking = False
    End Sub

    ''' <summary>
    ''' Keeps the last requested URL, even after that load has finished.
    ''' </summary>
    Public ReadOnly Property CurrentWebsiteURL As String
        Get
            Return CurURL
        End Get
    End Property

    Public Username As String
    Public Password As String
End Class
