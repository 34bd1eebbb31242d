' Stand-in for WPF's System.Windows.MessageBox (PresentationFramework), which Mono lacks: only what the
' launcher's Windows Forms dialogs call, handed on to the Windows Forms MessageBox. Loaded by the tests
' under Mono; on Windows the real PresentationFramework is taken from the GAC.
Namespace System.Windows

    Public Enum MessageBoxButton
        OK = Forms.MessageBoxButtons.OK
    End Enum

    Public Enum MessageBoxImage
        [Error] = Forms.MessageBoxIcon.Error
    End Enum

    Public Enum MessageBoxResult
        OK = Forms.DialogResult.OK
    End Enum

    Public NotInheritable Class MessageBox
        Public Shared Function Show(messageBoxText As String, caption As String, button As MessageBoxButton, icon As MessageBoxImage) As MessageBoxResult
            Return CType(Forms.MessageBox.Show(messageBoxText, caption, CType(button, Forms.MessageBoxButtons), CType(icon, Forms.MessageBoxIcon)), MessageBoxResult)
        End Function
    End Class

End Namespace
