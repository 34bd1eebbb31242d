Namespace IO
    ''' <summary>
    ''' Filter für Datei-Dialoge, zum Aneinanderhängen: GraphicsFilter + AllFilesFilter.
    ''' </summary>
    Public Module FileFilters
        Public Const GraphicsFilter As String = "Bilder|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.tif;*.tiff|"
        Public Const AllFilesFilter As String = "Alle Dateien|*.*"
    End Module
End Namespace
