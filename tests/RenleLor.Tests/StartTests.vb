''' <summary>The start-up work (My.MyApplication.Vorbereiten) as the program's start runs it.</summary>
Public Class StartTests

    Public Sub New()
        Starten()
    End Sub

    <Fact>
    Public Sub StartMachtDatenbankVorlageUndAnmeldung()
        Assert.True(File.Exists(Ordner & "DB\RenleLor_DB.dscdb"))
        Assert.True(File.Exists(Arbeitspfad & "Tools1.cto"))
        Assert.Equal(1, CInt(Wert("SELECT COUNT(*) FROM Logins WHERE LoginName='" & Environment.UserName & "'")))
    End Sub

    ''' <summary>The lowest served revision, asked at the start, lets VersionOK pass without its notices.</summary>
    <Fact>
    Public Sub MindestversionWirdBeimStartGeprueft()
        Dim Bis As Date = Now.AddSeconds(10)
        Do Until mindRevChecked Or Now > Bis
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(mindRevChecked)
        Assert.True(Hauptfenster.VersionOK())
    End Sub

End Class
