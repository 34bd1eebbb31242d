' Stand-in for the hidden-string decoder that the library's hidden strings call (a.b("…")):
' it returns its argument unchanged, so the hidden strings stay as they are.
Friend Class a
    Public Shared Function b(ByVal Text As String) As String
        Return Text
    End Function
End Class
