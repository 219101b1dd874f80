Imports FastPaste.Ini

''' <summary>IniFile's rules, through the kernel32 stand-in's profile functions.</summary>
Public Class IniFileTests
    <Fact>
    Public Sub ReadsWritesAndParsesValues()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"), "new.ini")
        Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Dim ini As New IniFile(path)
        Assert.Equal("", ini.ReadValue("Section", "Missing"))
        Assert.Equal(7, ini.ReadInteger("Section", "Missing", 7))
        Assert.True(ini.ReadBoolean("Section", "Missing", True))

        ini.WriteValue("Section", "Number", "42")
        ini.WriteValue("Section", "Flag", "TRUE")
        ini.WriteValue("Other", "Number", "2147483648")
        ini.WriteValue("Other", "Flag", "1")
        Assert.True(File.Exists(path))
        Assert.Equal(42, ini.ReadInteger("Section", "Number", 7))
        Assert.True(ini.ReadBoolean("Section", "Flag"))
        Assert.Equal(7, ini.ReadInteger("Other", "Number", 7))
        Assert.False(ini.ReadBoolean("Other", "Flag"))
        ini.WriteValue("Section", "Number", "43")
        Assert.Equal("43", ini.ReadValue("Section", "Number"))
    End Sub
End Class
