Imports LORVETRO

Public Class XMLSettingFileTests
    Implements IDisposable
    ''' <summary>
    ''' Each test object gets its own new temporary folder, and Dispose deletes that folder once the
    ''' test is done.
    ''' </summary>
    Private ReadOnly Folder As String = Scratch.NewFolder()

    <Fact>
    Public Sub ValuesAndDetailsSurviveSaveAndLoad()
        Dim Path As String = System.IO.Path.Combine(Folder, "settings.xml")
        Dim Settings As New XMLSettingFile(Path)
        Settings.SetValue("Plain", "1")
        Settings.SetValue("WithDetail", "2", "extra")
        ' Setting WithDetail again with no detail replaces both its value and its detail, so after
        ' reloading, its detail is the empty string and not "extra".
        Settings.SetValue("WithDetail", "3")
        Settings.SetValue("Later", "4", "kept")
        Settings.Save(Path)

        ' A second object read from the same path checks what Save wrote to disk, not what the
        ' first object holds in memory.
        Dim Loaded As New XMLSettingFile(Path)
        Assert.Equal("1", Loaded.GetValue("Plain"))
        Assert.Equal("3", Loaded.GetValue("WithDetail"))
        Assert.Equal("", Loaded.GetDetail("WithDetail"))
        Assert.Equal("kept", Loaded.GetDetail("Later"))
        Assert.True(Loaded.ExistSetting("Later"))
        Assert.False(Loaded.ExistSetting("Missing"))
        ' A key that was never set gives Nothing from GetValue, not an empty string.
        Assert.Null(Loaded.GetValue("Missing"))
    End Sub

    <Fact>
    Public Sub FileOfAnotherFormatIsRefused()
        Dim Path As String = System.IO.Path.Combine(Folder, "other.xml")
        ' This is well-formed XML, but its root is not the settings format, so the constructor
        ' must throw a plain Exception.
        File.WriteAllText(Path, "<?xml version=""1.0""?><other />")
        Dim Failure = Assert.Throws(Of Exception)(Function() New XMLSettingFile(Path))
        Assert.Contains("Error while loading settings file", Failure.Message)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Class StringFunctionsTests
    <Fact>
    Public Sub Base64RoundTrip()
        Dim Encoded As String = StringFunctions.Base64Encode("Grüße aus Berlin")
        ' The expected output is fixed, and the input has non-ASCII letters, so a change to how
        ' the text is turned into bytes breaks this check.
        Assert.Equal("R3LDvMOfZSBhdXMgQmVybGlu", Encoded)
        Assert.Equal("Grüße aus Berlin", StringFunctions.Base64Decode(Encoded))
    End Sub

    <Fact>
    Public Sub AESDecodeThenAESEncodeGivesTheTextBack()
        ' AESDecode makes the cipher text here and AESEncode turns it back, with the same password
        ' and numeric arguments in both calls.
        Dim Cipher As String = StringFunctions.AESDecode("Version 2011.10.16", "Passwort", 1, 1, 2, 0, 5, 6, 2, 7)
        Assert.NotEqual("Version 2011.10.16", Cipher)
        Assert.Equal("Version 2011.10.16", StringFunctions.AESEncode(Cipher, "Passwort", 1, 1, 2, 0, 5, 6, 2, 7))
    End Sub

    <Fact>
    Public Sub AESEncodeOfGarbageThrows()
        ' Input that is not Base64 must fail with exactly this message.
        Dim Failure = Assert.Throws(Of Exception)(Function() StringFunctions.AESEncode("no base64 at all!", "Passwort", 1, 1, 2, 0, 5, 6, 2, 7))
        Assert.Equal("Invalid String for decoding.", Failure.Message)
    End Sub
End Class
