''' <summary>
''' A form whose single handler closes it when KryptonButton1 is clicked.
''' </summary>
Public Class UACForm

    Private Sub KryptonButton1_Click(sender As System.Object, e As System.EventArgs) Handles KryptonButton1.Click
        Close()
    End Sub
End Class
