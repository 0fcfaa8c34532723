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

    ''' <summary>What the last run left in the registry for the next start is carried out once.</summary>
    <Fact>
    Public Sub UebergabenDesLetztenLaufsWerdenNachgeholt()
        File.WriteAllText(Ordner & "kopie.dscdb", "neu")
        Directory.CreateDirectory(Ordner & "alt")
        GBReg.WriteString(HKey.HKCU, RegCu, "Restore", Ordner & "kopie.dscdb|" & Ordner & "ziel.dscdb")
        GBReg.WriteString(HKey.HKCU, RegCu, "RemoveFolder", Ordner & "alt")
        RenleLor.My.MyApplication.Vorbereiten(Ordner & "GlobalSettings.xml")
        Assert.True(RestoreDone)
        Assert.Equal("neu", File.ReadAllText(Ordner & "ziel.dscdb"))
        Assert.False(File.Exists(Ordner & "kopie.dscdb"))
        Assert.False(Directory.Exists(Ordner & "alt"))
        Assert.Equal("", GBReg.ReadString(HKey.HKCU, RegCu, "Restore", ""))
    End Sub

    ''' <summary>The lowest served revision, asked at the start, lets VersionOK pass without its notices.</summary>
    <Fact>
    Public Sub MindestversionWirdBeimStartGeprueft()
        Dim Bis As Date = Now.AddSeconds(10)
        Do Until mindRevChecked Or Now > Bis
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(mindRevChecked)
        Assert.True(Hauptfenster.VersionOK())
    End Sub

End Class
