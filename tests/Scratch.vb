''' <summary>Folders under the system's temporary folder for the files a test makes.</summary>
Public Module Scratch
    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function
End Module
