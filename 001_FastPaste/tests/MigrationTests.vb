Imports System.Diagnostics
Imports FastPaste.Ini

''' <summary>
''' STDL6Migrate run as a program on install folders made here, with its Personal folder
''' (HOME under Mono) pointed at a temporary folder.
''' </summary>
Public Class MigrationTests
    Private Shared Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "fptest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(path)
        Return path
    End Function

    Private Shared Function RunMigrate(installFolder As String, home As String) As Integer
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "STDL6Migrate.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ """ & installFolder & """")
        info.UseShellExecute = False
        info.EnvironmentVariables("HOME") = home
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub MigratesProjectsAndSettingsIntoPersonalFolder()
        Dim install As String = NewFolder(), home As String = NewFolder()
        Directory.CreateDirectory(IO.Path.Combine(install, "sub"))
        File.WriteAllText(IO.Path.Combine(install, "Default.fp"), "default")
        File.WriteAllText(IO.Path.Combine(install, "sub", "Work.fp"), "work")
        File.WriteAllText(IO.Path.Combine(install, "Other.fp"), "other")
        Dim myDocs As String = IO.Path.Combine(home, "FastPaste")
        Directory.CreateDirectory(myDocs)
        File.WriteAllText(IO.Path.Combine(myDocs, "Other.fp"), "taken")
        Dim ini As New IniFile(IO.Path.Combine(install, "settings.ini"))
        ini.WriteValue("FastPaste", "DefaultProjectName", "Default.fp")
        ini.WriteValue("FastPaste", "DefaultProjectPath", install)
        ini.WriteValue("FastPaste", "RecentProject1", IO.Path.Combine(install, "sub", "Work.fp"))
        ini.WriteValue("FastProjects", "FastProject1", IO.Path.Combine(install, "Other.fp"))

        Assert.Equal(0, RunMigrate(install, home))

        Assert.Equal("default", File.ReadAllText(IO.Path.Combine(myDocs, "Default.fp")))
        Assert.Equal("work", File.ReadAllText(IO.Path.Combine(myDocs, "Work.fp")))
        Assert.Equal("other", File.ReadAllText(IO.Path.Combine(myDocs, "Other (1).fp")))
        Assert.Equal("true", ini.ReadValue("FastPaste3", "AlreadyMigratedToFastPaste3"))
        ' the copy points at the copied files (paths as the program joins them)
        Dim copy As New IniFile(IO.Path.Combine(myDocs, "settings.ini"))
        Assert.Equal("default", File.ReadAllText(IO.Path.Combine(copy.ReadValue("FastPaste", "DefaultProjectPath"), copy.ReadValue("FastPaste", "DefaultProjectName"))))
        Assert.Equal("work", File.ReadAllText(copy.ReadValue("FastPaste", "RecentProject1")))
        Assert.Equal("other", File.ReadAllText(copy.ReadValue("FastProjects", "FastProject1")))
    End Sub

    ' Main's -1 reaches the shell as 255.
    <Fact>
    Public Sub ReturnsMinusOneWithoutSettingsOrWhenAlreadyMigrated()
        Dim install As String = NewFolder(), home As String = NewFolder()
        Assert.Equal(255, RunMigrate(install, home))
        Dim ini As New IniFile(IO.Path.Combine(install, "settings.ini"))
        ini.WriteValue("FastPaste3", "AlreadyMigratedToFastPaste3", "true")
        Assert.Equal(255, RunMigrate(install, home))
        Assert.False(Directory.Exists(IO.Path.Combine(home, "FastPaste")))
    End Sub
End Class
