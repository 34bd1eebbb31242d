' Stand-in for WPF's Microsoft.Win32.OpenFileDialog and SaveFileDialog, which Mono lacks: they hand on
' to the Windows Forms dialogs and answer ShowDialog as WPF does, with a Nullable(Of Boolean).
Namespace Microsoft.Win32

    Public MustInherit Class FileDialog
        Public Property Filter As String = ""
        Public Property Title As String = ""
        Public Property FileName As String = ""
        Public Property FileNames As String() = {}

        Protected MustOverride Function CreateDialog() As System.Windows.Forms.FileDialog

        Public Function ShowDialog() As Boolean?
            Using Dialog As System.Windows.Forms.FileDialog = CreateDialog()
                Dialog.Filter = Filter
                Dialog.Title = Title
                Dialog.FileName = FileName
                Dim Result As Boolean = Dialog.ShowDialog() = DialogResult.OK
                FileName = Dialog.FileName
                FileNames = Dialog.FileNames
                Return Result
            End Using
        End Function
    End Class

    Public Class OpenFileDialog
        Inherits FileDialog
        Public Property Multiselect As Boolean

        Protected Overrides Function CreateDialog() As System.Windows.Forms.FileDialog
            Return New System.Windows.Forms.OpenFileDialog With {.Multiselect = Multiselect}
        End Function
    End Class

    Public Class SaveFileDialog
        Inherits FileDialog

        Protected Overrides Function CreateDialog() As System.Windows.Forms.FileDialog
            Return New System.Windows.Forms.SaveFileDialog
        End Function
    End Class

End Namespace
