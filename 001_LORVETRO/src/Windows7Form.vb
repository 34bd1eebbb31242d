' Base form that centers itself on screen and passes overlay-icon and taskbar-progress calls to
' the Code Pack TaskbarManager; the manager is acquired only after the form is shown on a
' supported platform, and until then each wrapper silently does nothing.
Imports Microsoft.WindowsAPICodePack.Taskbar

Public Class Windows7Form
    Inherits System.Windows.Forms.Form
    Private TBM As TaskbarManager
    Private TBMAvailable = False

    Sub New()
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub

    Function Windows7SetOverlayIcon(Icon As System.Drawing.Icon, Text As String)
        If TBMAvailable = True Then
            TBM.SetOverlayIcon(Icon, Text)
        End If
    End Function

    Function Windows7SetProgressBarState(TaskbarProgressBarState As TaskbarProgressBarState)
        If TBMAvailable = True Then
            TBM.SetProgressState(TaskbarProgressBarState)
        End If
    End Function

    ''' <summary>
    ''' Value is read against Maximum, so 30 of 120 shows a quarter-full bar.
    ''' </summary>
    Function Windows7SetProgressBarValue(Value As Integer, Maximum As Integer)
        If TBMAvailable = True Then
            TBM.SetProgressValue(Value, Maximum)
        End If
    End Function


    Private Sub Windows7Form_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        If TaskbarManager.IsPlatformSupported Then
            TBM = TaskbarManager.Instance
            TBMAvailable = True
        End If
    End Sub

    ''' <summary>
    ''' Stays False until Shown fires, even on supported systems.
    ''' </summary>
    ReadOnly Property Windows7FeaturesAvaible As Boolean
        Get
            Return TBMAvailable
        End Get
    End Property
End Class
