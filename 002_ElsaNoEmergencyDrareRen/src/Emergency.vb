' Finds an Emergency 4 installation by scanning the machine-wide uninstall registry entries and
' then checking that folder for the game executable. GetEM4Path reads the native registry view
' first and falls back to the Wow6432Node view when nothing matches or the key cannot be read.
' Both IsInstalled properties accept either spelling of the executable name. Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text
Option Explicit On
Option Strict On
Imports System.IO
Imports Microsoft.Win32
Public Class Emergency
    ''' <summary>
    ''' Calls GetEM4Path up to four times, rescanning the registry each time; an empty path or a
    ''' folder that does not exist gives False before any file check.
    ''' </summary>
    Public Shared ReadOnly Property IsInstalled() As Boolean
        Get
            If GetEM4Path() = "" Then Return False
            If Directory.Exists(GetEM4Path()) = False Then Return False
            If File.Exists(GetEM4Path() & "\Emergency 4.exe") = True Then Return True
            If File.Exists(GetEM4Path() & "\Emergency4.exe") = True Then Return True
            Return False
        End Get
    End Property
    Public Shared ReadOnly Property IsInstalledInPath(ByVal Dir As String) As Boolean
        Get
            If File.Exists(Dir & "\Emergency 4.exe") = True Then Return True
            If File.Exists(Dir & "\Emergency4.exe") = True Then Return True
            Return False
        End Get
    End Property

    'Ermittelt den Pfad zu Emergency4
    Public Shared Function GetEM4Path() As String
        Dim StartPath As String = ""
        Try
            Dim SoftwarePath() As String = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall").GetSubKeyNames
            For Each Path As String In SoftwarePath
                Try
                    ' A subkey that cannot be opened or read throws inside the inner Try and is
                    ' skipped.
                    Dim Entry As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & Path)
                    Dim AppName As String = CStr(Entry.GetValue("DisplayName"))
                    Dim InstallPath As String = CStr(Entry.GetValue("InstallLocation"))
                    Entry.Close()
                    ' The loop does not stop at a match, so if several entries are named Emergency
                    ' 4 or Notfallmanager 4, the last one enumerated wins.
                    If AppName = "Emergency 4" Then
                        StartPath = InstallPath
                    ElseIf AppName = "Notfallmanager 4" Then
                        StartPath = InstallPath
                    End If
                Catch
                End Try
            Next
            'Es ist möglich ein 32bit Installer, also falsch im 32bit Registry Form, auf den 64bit Rechner gelandet ist
            If StartPath = "" Then StartPath = GetEM4Path32()

        Catch
            'Läuft auf einem 32 Bit OS
            StartPath = GetEM4Path32()
        End Try


        ' A missing InstallLocation leaves Nothing, which VB compares as equal to an empty string,
        ' so the = "" checks still treat it as not found.
        Return StartPath

    End Function
    Private Shared Function GetEM4Path32() As String
        Dim StartPath As String = ""
        Try
            ' Any failure, such as the Wow6432Node key not existing, is swallowed and an empty
            ' string is returned.
            Dim SoftwarePath() As String = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall").GetSubKeyNames
            For Each Path As String In SoftwarePath
                Try
                    Dim Entry As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\" & Path)
                    Dim AppName As String = CStr(Entry.GetValue("DisplayName"))
                    Dim InstallPath As String = CStr(Entry.GetValue("InstallLocation"))
                    Entry.Close()
                    If AppName = "Emergency 4" Then
                        StartPath = InstallPath
                    ElseIf AppName = "Notfallmanager 4" Then
                        StartPath = InstallPath
                    End If
                Catch
                End Try
            Next
        Catch
        End Try

        Return StartPath
    End Function
End Class
