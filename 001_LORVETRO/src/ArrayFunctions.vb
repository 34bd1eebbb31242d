''' <summary>
''' Scans every element of any array, using Object.Equals so Nothing matches Nothing, and reports
''' whether the value occurs; empty arrays give False.
''' </summary>
Public Class ArrayFunctions
    Public Shared Function Contains(ByVal [Array] As System.Array, ByVal [Value] As Object) As Boolean
        Dim _Contains As Boolean = False
        For Each [CurrentValue] As Object In [Array]
            If Object.Equals([CurrentValue], [Value]) Then
                _Contains = True
            End If
        Next
        Return _Contains
    End Function

End Class
