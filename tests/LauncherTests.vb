' The launcher's jobs, started through stubs/start as a user starts them, each with its own HOME.
' They share one class, so they never run at the same time.
Public Class LauncherTests
    Private ReadOnly Koren As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private ReadOnly Domov As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ' Runs the launcher with the arguments; with steps, waits for the save dialog and hands
    ' each step to xdotool. Returns what the stand-in application printed.
    Private Function Spust(Argumenty As String, ParamArray Kroky() As String) As String
        Dim info As New ProcessStartInfo(Koren & "/stubs/start", Argumenty) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Domov}
        info.EnvironmentVariables("HOME") = Domov
        Dim launcher As Process = Process.Start(info)
        Dim vystup = launcher.StandardOutput.ReadToEndAsync()
        For Each krok In If(Kroky.Length > 0, {"search --sync --name Zvolte sleep 1"}.Concat(Kroky), Kroky)
            ' A search fails with BadWindow when a window closes under it; it is then tried again.
            Dim xdotool As Process
            Do
                xdotool = Process.Start("timeout", "30 xdotool " & krok)
                xdotool.WaitForExit()
            Loop While xdotool.ExitCode = 1 AndAlso krok.StartsWith("search")
            Assert.Equal(0, xdotool.ExitCode)
        Next
        Assert.True(launcher.WaitForExit(30000))
        Return vystup.Result
    End Function

    Private Function Nastaveni() As String
        Return XElement.Load(Domov & "/.mono/registry/CurrentUser/software/vb and vba program settings/pasportvo/edit/values.xml").Element("value").Value
    End Function

    <Fact>
    Public Sub OpensAnExistingFileGivenByARelativePathWithASpace()
        File.WriteAllText(Domov & "/a b.pvo", "data")
        Assert.Equal("PasportVO opens: " & Domov & "/a b.pvo" & vbLf, Spust("""a b.pvo"""))
        Assert.Equal(Domov & "/a b.pvo", Nastaveni())
    End Sub

    <Fact>
    Public Sub CreatesANewFileFromTheTemplateOrNothingOnCancel()
        Assert.Equal("", Spust("", "key Escape"))
        Assert.Equal("", Nastaveni())
        Assert.Empty(Directory.GetFiles(Domov))
        Dim novy As String = Domov & "/new one.pvo"
        Assert.Equal("PasportVO opens: " & novy & vbLf, Spust("missing.pvo", "type """ & novy & """", "key Return"))
        Assert.Equal(File.ReadAllText(Koren & "/stubs/MIBEVEL/PasportVO/PasportVO.nul"), File.ReadAllText(novy))
        Assert.Equal(novy, Nastaveni())
    End Sub

    <Fact>
    Public Sub ShowsAFailedCopyInChyba()
        Assert.Equal("", Spust("", "type /proc/new.pvo", "key Return", "search --sync --name Chyba sleep 1", "key Return"))
        Assert.Equal("", Nastaveni())
    End Sub
End Class
