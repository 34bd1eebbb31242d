''' <summary>
''' Fragt den Spieler nach dem Spielen nach seiner Bewertung; danach wird nicht mehr gefragt.
''' </summary>
Public Class RatingWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ratings run from 1 to 5 and start at 5.
    ''' </summary>
    Friend WithEvents RatingTrackBar As New TrackBar With {.Minimum = 1, .Maximum = 5, .Value = 5, .Dock = DockStyle.Top}
    Friend WithEvents OKButton As New Button With {.Text = "Bewerten", .Dock = DockStyle.Bottom}

    Public Sub New()
        Text = "Wie hat Ihnen das Spiel gefallen?"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 110)
        ' The Fill label is added before the docked bar and button. Windows Forms docks the
        ' last-added controls first, so the label takes only the space left between them.
        Controls.Add(New Label With {.Text = "1 (schlecht) bis 5 Sterne (sehr gut)", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(RatingTrackBar)
        Controls.Add(OKButton)
        AcceptButton = OKButton
    End Sub

    ''' <summary>
    ''' Runs on every close, whether through the button or the window's close box, so the player is
    ''' never asked again.
    ''' </summary>
    Private Sub RatingWindow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.FeedbackShown = True
        My.Settings.Save()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Close()
    End Sub
End Class
