Imports System.IO
Imports System.Security.Cryptography

Public Class FileFunctions

    Public Shared Function GetFormattedSize(ByVal Size As Long) As String
        Dim RetVal As String

        If Size < 1024 Then
            RetVal = GetFormattedLongText(Size, a.b("GŽɷͧѲ"))
        ElseIf Size < 1048576 Then
            RetVal = GetFormattedLongText(Math.Round((Size / 1024), 2), a.b("IŃ"))
        ElseIf Size < 1073741824 Then
            RetVal = GetFormattedLongText(Math.Round((Size / 1048576), 2), a.b("OŃ"))
        Else
            RetVal = GetFormattedLongText(Math.Round((Size / 1073741824), 2), a.b("EŃ"))
        End If

        Return RetVal
    End Function

    Private Shared Function GetFormattedLongText(ByVal Size As Double, ByVal Type As String)
        Dim SizeText As String = Size.ToString

        If SizeText.Contains(a.b("-")) Then
            Dim AfterComma As String = SizeText.Substring(SizeText.IndexOf(a.b("-")) + 1)

            If AfterComma.Length < 2 Then SizeText = SizeText + a.b("1")
        Else
            SizeText = SizeText + a.b("/Ĳȱ")
        End If

        Return SizeText + a.b("!") + Type
    End Function

    Public Shared Function GetFileMD5(ByVal Path As String) As String
        Dim FileStr As FileStream = File.OpenRead(Path)
        Dim MD5Object As New MD5CryptoServiceProvider
        Dim HashArray As Byte() = MD5Object.ComputeHash(FileStr)

        FileStr.Close()

        Return BitConverter.ToString(HashArray).Replace(a.b(","), "").ToLower()
    End Function

    Public Shared Function GetFileSize(ByVal Path As String) As Long
        Dim FileInfo As New FileInfo(Path)

        Return FileInfo.Length
    End Function

    Public Shared Function GetDirectorySize(ByVal path As String, ByVal includeSubDirectories As Boolean) As Long
        Dim totalSize As Long = 0

        If includeSubDirectories = True Then
            Try
                For Each dir As String In System.IO.Directory.GetDirectories(path)
                    totalSize += GetDirectorySize(dir, includeSubDirectories)
                Next
            Catch
            End Try
        End If

        Try
            For Each file As String In System.IO.Directory.GetFiles(path)
                Dim fileinfo As New System.IO.FileInfo(file)
                totalSize += fileinfo.Length
            Next
        Catch
        End Try

        Return totalSize
    End Function

    Public Shared Function CountFilesInDirectory(ByVal path As String, ByVal includeSubDirectories As Boolean) As Long
        Dim filesCounted As Long = 0

        If includeSubDirectories = True Then
            Try
                For Each dir As String In System.IO.Directory.GetDirectories(path)
                    filesCounted += CountFilesInDirectory(dir, includeSubDirectories)
                Next
            Catch
            End Try
        End If

        Try
            filesCounted += System.IO.Directory.GetFiles(path).Length
        Catch
        End Try

        Return filesCounted
    End Function

    Public Shared Function WriteStringToTempFile(ByVal WindowsFormsApplication As FTApplication, ByVal Content As String) As String
        Dim Random As New Random
        Dim RandomNumber As Integer = Random.Next(0, 9999999)
        Dim TempPath As String = WindowsFormsApplication.AppDataDir + a.b("]") + StringFunctions.GenerateRandomString(8, 8, False) + a.b("^") + Now.ToShortDateString.Replace(a.b("/"), a.b("")) + Now.ToLongTimeString.Replace(a.b(";"), a.b("")) + Now.Millisecond.ToString + RandomNumber.ToString + a.b("*ŷɺ͵")

        System.IO.File.WriteAllText(TempPath, Content)

        Return TempPath
    End Function

    Public Shared Function WriteStringToTempFile(ByVal AppDataDir As String, ByVal Content As String)
        Dim Random As New Random
        Dim RandomNumber As Integer = Random.Next(0, 9999999)
        Dim TempPath As String

        TempPath = AppDataDir + a.b("]") + StringFunctions.GenerateRandomString(8, 8, False) + a.b("^")
        TempPath = TempPath + Now.ToShortDateString.Replace(a.b("/"), a.b(""))
        TempPath = TempPath + Now.ToLongTimeString.Replace(a.b(";"), a.b(""))
        TempPath = TempPath + Now.Millisecond.ToString + RandomNumber.ToString + a.b("*ŷɺ͵")

        System.IO.File.WriteAllText(TempPath, Content)

        Return TempPath
    End Function
End Class
