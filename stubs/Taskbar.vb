' Stand-in for the Windows API Code Pack's taskbar (Microsoft.WindowsAPICodePack.Taskbar): there is no
' Windows taskbar here, so IsPlatformSupported is False and the calls do nothing.
Namespace Microsoft.WindowsAPICodePack.Taskbar

    Public Enum TaskbarProgressBarState
        NoProgress
        Indeterminate
        Normal
        [Error]
        Paused
    End Enum

    Public Class TaskbarManager
        Public Shared ReadOnly Property IsPlatformSupported As Boolean = False
        Public Shared ReadOnly Property Instance As New TaskbarManager

        Public Sub SetProgressState(State As TaskbarProgressBarState)
        End Sub

        Public Sub SetProgressValue(Value As Integer, Maximum As Integer)
        End Sub

        Public Sub SetOverlayIcon(Icon As Icon, Text As String)
        End Sub
    End Class

End Namespace
