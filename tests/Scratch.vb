Imports System.Reflection

''' <summary>Folders under the system's temporary folder for the files a test makes.</summary>
Public Module Scratch
    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Runs the Windows Forms messages until Done answers True or the time runs out.</summary>
    Public Sub PumpUntil(Done As Func(Of Boolean), Optional Seconds As Integer = 30)
        Dim Deadline As Date = Now.AddSeconds(Seconds)
        While Not Done() AndAlso Now < Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Module

''' <summary>
''' Plays the user at modal dialogs: while it lives, every modal form that opens is recorded
''' (its type and the texts it holds) and closed with the answer given.
''' </summary>
Public Class DialogCloser
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answer As DialogResult
    Private WithEvents Ticker As New Timer With {.Interval = 100}

    Public Sub New(Optional Answer As DialogResult = DialogResult.Cancel)
        Me.Answer = Answer
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Open.Modal Then Continue For
            Dim Texts As String = Open.GetType().Name & ": " & Open.Text
            For Each Field As FieldInfo In Open.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                If Field.FieldType Is GetType(String) Then Texts &= " | " & CStr(Field.GetValue(Open))
            Next
            Seen.Add(Texts)
            Open.DialogResult = Answer
            Open.Close()
        Next
    End Sub

    Public ReadOnly Property All As String
        Get
            Return String.Join(Environment.NewLine, Seen)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
