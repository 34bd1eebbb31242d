Imports Microsoft.VisualBasic.Devices
Public Class HardwareFunctions
    Public Shared Function GetHardwareID(Optional ByVal ManipulationString As String = "") As String
        Try
            Dim BaseText As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name

            BaseText += My.Computer.Info.OSFullName + My.Computer.Info.TotalPhysicalMemory.ToString() + ManipulationString

            Return StringFunctions.MD5StringHash(BaseText)
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
