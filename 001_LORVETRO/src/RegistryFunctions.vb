Imports Microsoft.VisualBasic.Devices

Public Class RegistryFunctions
    Public Shared Function ExistAutorun(ByVal Name As String) As Boolean
        Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ñ"), False)
            Return ArrayFunctions.Contains(Key.GetValueNames, Name)
        End Using
    End Function

    Public Shared Function AddAutorun(ByVal Name As String, ByVal Command As String)
        Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ò"), True)
            Key.SetValue(Name, Command, Microsoft.Win32.RegistryValueKind.String)
        End Using
    End Function

    Public Shared Function DeleteAutorun(ByVal Name As String)
        Using Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(a.b("ó"), True)
            Key.DeleteValue(Name)
        End Using
    End Function

End Class
