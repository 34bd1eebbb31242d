Imports System.Net

''' <summary>An HTTP server on 127.0.0.1 that answers every request with the same body.</summary>
Public Class LocalServer
    Implements IDisposable
    Public ReadOnly Url As String
    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Body As Byte()

    Public Sub New(Body As Byte())
        Me.Body = Body
        Dim Port As Integer = New Random().Next(20000, 60000)
        Url = "http://127.0.0.1:" & Port & "/"
        Listener.Prefixes.Add(Url)
        Listener.Start()
        Listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    ' Answers one request and waits for the next, on the thread pool: no thread is left waiting once the listener is closed.
    Private Sub Answer(Result As IAsyncResult)
        Try
            Dim Context As HttpListenerContext = Listener.EndGetContext(Result)
            Listener.BeginGetContext(AddressOf Answer, Nothing)
            Context.Response.ContentLength64 = Body.Length
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
            Context.Response.Close()
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class
