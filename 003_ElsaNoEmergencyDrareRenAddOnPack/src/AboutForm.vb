Public Class AboutForm

    ''' <summary>Schließt das Formular.</summary>
    Private Sub KryptonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KryptonButton1.Click
        Me.Close()
    End Sub

    ''' <summary>Öffnet das EMail-Programm.</summary>
    Private Sub KryptonLinkLabel1_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Try
            Process.Start("mailto: ers_Welrivio@gmx.de")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonLinkLabel2_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel2.LinkClicked
        ' Verweist auf das Emergency-Portal mit einem Hotlink.
        Try
            Process.Start("https://emergencyportal.com/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonLinkLabel4_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel4.LinkClicked
        ' Verweist auf das ERS-Wiki mit einem Hotlink.
        Try
            Process.Start("http://www.ers-simulator.de/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonLinkLabel3_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel3.LinkClicked
        ' Verweist auf die 7-Zip-Seite mit einem Hotlink.
        Try
            Process.Start("http://www.7-zip.org/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonLinkLabel5_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel5.LinkClicked
        ' Verweist auf den Realprogramm mit einem Hotlink.
        Try
            Process.Start("http://www.verschiedenes.de/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub KryptonLinkLabel6_LinkClicked(sender As System.Object, e As System.EventArgs) Handles KryptonLinkLabel6.LinkClicked
        ' Verweist auf nichtiniforum.de mit einem Hotlink.
        Try
            Process.Start("http://www.nichtiniforum.de/")
        Catch ex As Exception
        End Try
    End Sub
End Class
