' Stand-in for the hidden-string decoder that the launcher's hidden strings call
' (FT.DynamicLoc.StringDecoder.DecodeString): it returns its argument unchanged.
Namespace Global.FT.DynamicLoc
    Public Class StringDecoder
        Public Shared Function DecodeString(ByVal Text As String) As String
            Return Text
        End Function
    End Class
End Namespace
