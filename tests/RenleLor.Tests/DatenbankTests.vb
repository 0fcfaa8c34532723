''' <summary>The program's data layer (GB_Datenbank, WP_Class1) on the database the start-up made from the schema.</summary>
Public Class DatenbankTests

    Public Sub New()
        Starten()
    End Sub

    <Fact>
    Public Sub KategorieWirdGeschriebenUndGelesen()
        Assert.True(GBDB.Execute("INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort, Beschreibung, Frei1, Frei2, Frei3, Frei4, Frei5) VALUES ('k-test', 'Urlaub ''98', 0, '', '', '', '', '', '')"))
        Assert.Equal("Urlaub '98", Wert("SELECT Bezeichnung FROM Kategorien WHERE KategorieID='k-test'"))
    End Sub

    <Fact>
    Public Sub EinstellungWirdGesetztUndGelesen()
        Assert.True(WP.SetDBSettingValue("Test.Wert", "O'Brien & ""Co"""))
        Assert.True(WP.SetDBSettingValue("Test.Wert", "zweiter Wert"))
        Assert.Equal("zweiter Wert", WP.GetDBSettingValue("Test.Wert"))
        Assert.Equal("", WP.GetDBSettingValue("Test.Fehlt"))
    End Sub

    <Fact>
    Public Sub DatentraegerDatenbankAusDerVorlageMitJetDatum()
        Dim Ziel As String = Ordner & "Disk\"
        Directory.CreateDirectory(Ziel)
        WP.Entpacke_AusTools("Disk.dscdb", Ziel)
        Try
            GBDB.ConnectDB(Ziel & "Disk.dscdb", ConSrv.Access)
            ' The shape the archiving writes: a Jet date literal, and the "unset" date of frm_Archivieren.
            Assert.True(GBDB.Execute("INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, LastWrite) VALUES ('d1', 1, '\Musik\', 'a.mp3', #3/14/2009 01:05:09 PM#)"))
            Assert.True(GBDB.Execute("INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, LastWrite) VALUES ('d1', 2, '\Musik\', 'b.mp3', #1/1/1001 00:00:00#)"))
            Assert.Equal(New Date(2009, 3, 14, 13, 5, 9), CDate(Wert("SELECT LastWrite FROM DiskFiles WHERE Nmmr=1")))
            Assert.Equal("b.mp3", Wert("SELECT Dateiname FROM DiskFiles WHERE Ordner LIKE '\Musik\%' AND LastWrite < #1/1/1900#"))
        Finally
            GBDB.ConnectDBDefault()
        End Try
    End Sub

    <Fact>
    Public Sub FehlendeDateiGibtDenFehlerDenDasProgrammAbfaengt()
        Try
            GBDB.ConnectDB(Ordner & "gibt es nicht.dscdb", ConSrv.Access)
            Assert.False(GBDB.QueryDB("SELECT * FROM Kategorien"))
        Finally
            GBDB.ConnectDBDefault()
        End Try
        Assert.True(GBDB.QueryDB("SELECT * FROM Kategorien"))
    End Sub

End Class
