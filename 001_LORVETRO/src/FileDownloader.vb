' Wraps an asynchronous WebClient file download in two classes with the same logic, one a
' Component and one a WPF UserControl. DownloadFile starts a transfer and marks the instance busy.
' The progress callback turns byte counts into a whole percentage that never goes down. The
' completion callback raises ProgressCompleted only on success, then clears the busy flag and the
' stored percentage, so each instance runs one transfer at a time.
Imports System.ComponentModel

Public Class FileDownloader
    Inherits Component
    Private FTW As New Net.WebClient
    Public Event ProgressChanged(Percent As Integer)
    Public Event ProgressCompleted()
    Private CurDl As Boolean = False
    Private LastPer As Integer = 0
    Public Username As String
    Public Password As String
    Public Sub New(Optional Username As String = "", Optional Password As String = "")
        AddHandler FTW.DownloadProgressChanged, AddressOf FTW_ProgressChanged
        AddHandler FTW.DownloadFileCompleted, AddressOf FTW_Completed
        Me.Username = Username
        Me.Password = Password
    End Sub
    Private Sub FTW_ProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        ' Computed in floating point and rounded half to even: 500 of 2000 bytes gives 25, and 25
        ' of 200 bytes gives 12.5, which becomes 12.
        Dim CurPer As Integer = CInt(Math.Round((100 / e.TotalBytesToReceive * e.BytesReceived), 0))
        ' A value below the last one is replaced by it, so listeners never see progress drop; a
        ' negative result from an unknown total length stays at the last value.
        If LastPer > CurPer Then
            CurPer = LastPer
        End If
        LastPer = CurPer
        RaiseEvent ProgressChanged(CurPer)
    End Sub
    Private Sub FTW_Completed(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Failed or cancelled transfers raise no completion event, but both fields are reset in
        ' every case so the next DownloadFile call is accepted.
        If e.Error Is Nothing AndAlso Not e.Cancelled Then RaiseEvent ProgressCompleted()
        LastPer = 0
        CurDl = False
    End Sub

    ''' <summary>
    ''' Returns True whether or not a transfer was running; the busy flag stays set until the
    ''' completion callback reports the cancellation.
    ''' </summary>
    Public Function CancelDownload()
        If CurDl = True Then
            FTW.CancelAsync()
        End If
        LastPer = 0
        Return True
    End Function
    Public Function DownloadFile(URL As String, Destination As String)
        If CurDl = True Then
            Throw New Exception("Another download is already in progress.")
        End If
        If Username <> "" Then
            FTW.Credentials = New Net.NetworkCredential(Username, Password)
        End If
        FTW.DownloadFileAsync(New Uri(URL), Destination)
        ' Set after the start call, so a URL that Uri rejects throws before the instance is marked
        ' busy.
        CurDl = True
        Return True
    End Function
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return CurDl
        End Get
    End Property
End Class

''' <summary>
''' Same download logic as FileDownloader, as a WPF user control.
''' </summary>
Public Class WPFFileDownloader
    Inherits System.Windows.Controls.UserControl
    Private FTW As New Net.WebClient
    Public Event ProgressChanged(Percent As Integer)
    Public Event ProgressCompleted()
    Private CurDl As Boolean = False
    Private LastPer As Integer = 0
    Public Username As String
    Public Password As String
    Public Sub New(Optional Username As String = "", Optional Password As String = "")
        AddHandler FTW.DownloadProgressChanged, AddressOf FTW_ProgressChanged
        AddHandler FTW.DownloadFileCompleted, AddressOf FTW_Completed
        Me.Username = Username
        Me.Password = Password
    End Sub
    Private Sub FTW_ProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        Dim CurPer As Integer = CInt(Math.Round((100 / e.TotalBytesToReceive * e.BytesReceived), 0))
        If LastPer > CurPer Then
            CurPer = LastPer
        End If
        LastPer = CurPer
        RaiseEvent ProgressChanged(CurPer)
    End Sub
    Private Sub FTW_Completed(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error Is Nothing AndAlso Not e.Cancelled Then RaiseEvent ProgressCompleted()
        LastPer = 0
        CurDl = False
    End Sub

    Public Function CancelDownload()
        If CurDl = True Then
            FTW.CancelAsync()
        End If
        LastPer = 0
        Return True
    End Function
    Public Function DownloadFile(URL As String, Destination As String)
        If CurDl = True Then
            Throw New Exception("Another download is already in progress.")
        End If
        If Username <> "" Then
            FTW.Credentials = New Net.NetworkCredential(Username, Password)
        End If
        FTW.DownloadFileAsync(New Uri(URL), Destination)
        CurDl = True
        Return True
    End Function
    Public ReadOnly Property IsBusy As Boolean
        Get
            Return CurDl
        End Get
    End Property
End Class
