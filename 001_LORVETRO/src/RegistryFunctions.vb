Imports Microsoft.VisualBasic.Devices

Public Class RegistryFunctions
    Public Shared Function ExistAutorun(ByVal Name As String) As Boolean
        Return ArrayFunctions.Contains(My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ñ"), False).GetValueNames, Name)
    End Function

    Public Shared Function AddAutorun(ByVal Name As String, ByVal Command As String)
        My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ò"), True).SetValue(Name, Command, Microsoft.Win32.RegistryValueKind.String)
    End Function

    Public Shared Function DeleteAutorun(ByVal Name As String)
        My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ó"), True).DeleteValue(Name)
    End Function

End Class
