Imports System.Text

Public Class IconExtractTests

    ''' <summary>The ICext.exe that the build put beside its project, in the test's own configuration.</summary>
    Private Shared Function ICextFolder() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim config As String = dir.Parent.Name
        Do Until Directory.Exists(Path.Combine(dir.FullName, "ICext"))
            dir = dir.Parent
        Loop
        Return Path.Combine(dir.FullName, "ICext", "bin", config, "net48")
    End Function

    <Fact>
    Public Sub ExtractsTheIconsOfEachWellFormedLine()
        Dim work As String = Path.Combine(Path.GetTempPath(), "ICextTest_" & Guid.NewGuid.ToString("N")) & "\"
        Directory.CreateDirectory(work)
        File.WriteAllText(work & "a.txt", "a")
        File.WriteAllText(work & "b.mp3", "b")
        ' Written as frm_Archivieren writes it: UTF-16 lines "source¦dest16¦dest32".
        File.WriteAllLines(work & "GetIcons.lst", {
            work & "a.txt¦" & work & "0_16.png¦" & work & "0_32.png",
            work & "kein gültiger Eintrag",
            work & "b.mp3¦" & work & "1_16.png¦" & work & "1_32.png"}, Encoding.Unicode)
        File.WriteAllText(work & "IcCount.nfo", "0", Encoding.Unicode)
        File.WriteAllText(work & "IcRunning.nfo", "1001", Encoding.Unicode)

        Process.Start(ICextFolder() & "\ICext.exe", Chr(34) & work & "GetIcons.lst" & Chr(34) & " " & Chr(34) & work & "IcCount.nfo" & Chr(34) & " " & Chr(34) & work & "IcRunning.nfo" & Chr(34))
        Dim until As Date = Now.AddSeconds(60)
        Do While File.Exists(work & "IcRunning.nfo") And Now < until
            Threading.Thread.Sleep(200)
        Loop

        For Each png In {"0_16.png", "0_32.png", "1_16.png", "1_32.png"}
            Assert.True(File.Exists(work & png), png)
        Next
        Assert.Equal(2, CInt(Val(File.ReadAllText(work & "IcCount.nfo", Encoding.Unicode))))
        Assert.False(File.Exists(work & "GetIcons.lst"))
        Assert.False(File.Exists(work & "IcRunning.nfo"))
        Directory.Delete(work, True)
    End Sub

End Class
