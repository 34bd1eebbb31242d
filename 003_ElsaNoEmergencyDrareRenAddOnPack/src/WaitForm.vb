''' <summary>
''' Bitte-warten-Fenster, das angezeigt wird, während das Add-On-Archiv erstellt wird.
''' </summary>
Public Class WaitForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' At most one wait window is tracked. It is shared by all callers.
    ''' </summary>
    Private Shared CurrentWaitForm As WaitForm

    Public Sub New()
        Text = My.Resources.Label_ApplicationName
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 80)
        Controls.Add(New Label With {.Text = "Bitte warten, das Add-On wird erstellt...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Public Shared Sub ShowWaitForm()
        ' Closes any window already shown, so repeated calls never leave two open.
        CloseWaitForm()
        CurrentWaitForm = New WaitForm
        CurrentWaitForm.Show()
        ' Refresh paints the window at once, before the caller goes on to its work.
        CurrentWaitForm.Refresh()
    End Sub

    ''' <summary>
    ''' Does nothing when no window is open, so it can be called even when none was shown.
    ''' </summary>
    Public Shared Sub CloseWaitForm()
        If CurrentWaitForm IsNot Nothing Then
            CurrentWaitForm.Close()
            CurrentWaitForm = Nothing
        End If
    End Sub
End Class
