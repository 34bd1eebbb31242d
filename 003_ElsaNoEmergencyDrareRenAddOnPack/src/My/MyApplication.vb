' Builds one FTApplication object when the application starts and keeps it in a public field, then
' passes every unhandled exception to that object's HandleException method.
Option Explicit On
Imports System.Windows.Forms

Namespace My

    Partial Friend Class MyApplication

        Public FTApplication As FTApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            FTApplication = New FTApplication("ERS Berlin AddOnPacker", New Version(1, 0, 0, 0), "Calmevio", 2011, True, True, True, True, False, "", "")
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' This handler relies on Startup having already assigned FTApplication.
            FTApplication.HandleException(e.Exception)
        End Sub

    End Class

End Namespace
