Imports System.Net

''' <summary>An HTTP server on 127.0.0.1 that answers every request with the same body.</summary>
Public Class LocalServer
    Implements IDisposable
    Public ReadOnly Url As String
    Private ReadOnly Listener As New HttpListener

    Public Sub New(Body As Byte())
        Dim Port As Integer = New Random().Next(20000, 60000)
        Url = "http://127.0.0.1:" & Port & "/"
        Listener.Prefixes.Add(Url)
        Listener.Start()
        Dim Worker As New Threading.Thread(Sub()
                                               While Listener.IsListening
                                                   Try
                                                       Dim Context As HttpListenerContext = Listener.GetContext()
                                                       Context.Response.ContentLength64 = Body.Length
                                                       Context.Response.OutputStream.Write(Body, 0, Body.Length)
                                                       Context.Response.Close()
                                                   Catch
                                                   End Try
                                               End While
                                           End Sub) With {.IsBackground = True}
        Worker.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class
