''' <summary>The program's own library (GB_Helper) and GB_Datenbank's search rules.</summary>
Public Class BibliothekTests

    Public Sub New()
        Starten()
    End Sub

    <Fact>
    Public Sub SpracheWechseltNachClearLangTexte()
        Try
            CUsettings.Language = "de" : ClearLangTexte()
            Assert.Equal("Neue Kategorie", LangTxt(844))
            CUsettings.Language = "en"
            Assert.Equal("Neue Kategorie", LangTxt(844))
            ClearLangTexte()
            Assert.Equal("en", LangString)
            Assert.Equal("New category", LangTxt(844))
            Assert.StartsWith("{\rtf1", LangTxt(546))
        Finally
            CUsettings.Language = "de" : ClearLangTexte()
        End Try
    End Sub

    ''' <summary>Words, "+", "-" and whole words, as the quick search hands them over, on real rows.</summary>
    <Fact>
    Public Sub SuchtextWirdZurAbfrage()
        For Each Name As String In {"rot blau", "rot grün", "gelb", "Karotte"}
            GBDB.Execute("INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort) VALUES ('s-" & Name & "', '" & Name & "', 0)")
        Next
        Dim Treffer = Function(Text As String, Ganz As Boolean)
                          Dim Liste As New List(Of String)
                          Assert.True(GBDB.QueryDB(GBDB.ParseToSQLstring(Text, "Kategorien", "KategorieID,Bezeichnung", Ganz, "Bezeichnung") & " AND KategorieID LIKE 's-%' ORDER BY Bezeichnung"))
                          Dim Leser As Object = oDBr
                          Do While Leser.Read() : Liste.Add(Leser(0)) : Loop
                          Leser.Close()
                          Return String.Join("|", Liste)
                      End Function
        Assert.Equal("gelb|rot blau", Treffer("gelb blau", False))
        Assert.Equal("Karotte|rot grün", Treffer("rot -blau", False))
        Assert.Equal("rot blau", Treffer("rot +blau", False))
        Assert.Equal("Karotte|rot blau|rot grün", Treffer("rot", False))
        Assert.Equal("rot blau|rot grün", Treffer("rot", True))
        Assert.Equal("", GBDB.ParseToSQLstring("+-", "Kategorien", "Bezeichnung"))
    End Sub

    <Fact>
    Public Sub SonderzeichenHinUndZurueck()
        Dim Text As String = "O'Brien & ""Co"" <b>50%</b> ¦ \Pfad\"
        Assert.DoesNotContain("'", GBDB.Remove_Sonderzeichen(Text))
        Assert.Equal(Text, GBDB.Restore_Sonderzeichen(GBDB.Remove_Sonderzeichen(Text)))
    End Sub

    <Fact>
    Public Sub DateinamenUndLaengen()
        Assert.Equal("a_b_c_d", GBFF.ErstellDateiname("a/b:c*d", 30, False))
        Assert.Equal("Renle", GBFF.ErstellDateiname("RenleLor", 5, False))
        Assert.Equal("abc", GBFF.TextMaxLaenge("abc", 3))
        Assert.Equal("", GBFF.TextMaxLaenge(Nothing, 3))
    End Sub

    <Fact>
    Public Sub DatumUndKreditkarte()
        Assert.Equal(2, GBFunc.DateToSerial(#1/1/1900#))
        Assert.Equal(GBFunc.DateToSerial(Today) + 1, GBFunc.DateToSerial(Today.AddDays(1)))
        Assert.True(GBFunc.IsValidCreditCardNumber("4111 1111 1111 1111"))
        Assert.False(GBFunc.IsValidCreditCardNumber("4111 1111 1111 1112"))
    End Sub

    <Fact>
    Public Sub LizenzcodeWirdAbgelehnt()
        Assert.False(GBFunc.LizCodeGueltig("ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"))
        Assert.False(GBFunc.LizCodeGueltig("ABCDEFGHIJKLMNOPQRSTUVWXY"))
    End Sub

    <Fact>
    Public Sub MeldungSchliesstSichNachDerZeit()
        Dim Uhr = Stopwatch.StartNew
        Assert.Equal(MsgBoxResult.No, GBFunc.GBmsg("Frage?", "Test", GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 1, False))
        Assert.InRange(Uhr.Elapsed.TotalSeconds, 0.9, 10)
    End Sub

    ''' <summary>A help button's call starts the help stand-in (stubs/GBHS) on the help file and the page.</summary>
    <Fact>
    Public Sub HilfeOeffnetDieSeite()
        Dim Aufruf = Function(P As Process) As String
                         Try : Return File.ReadAllText("/proc/" & P.Id & "/cmdline").Replace(vbNullChar, " ") : Catch : Return "" : End Try
                     End Function
        Dim Vorher As List(Of Integer) = Process.GetProcesses.Select(Function(P) P.Id).ToList
        WP.HilfeOeffnen("Archivieren")
        Dim Hilfe As Process = Nothing
        Dim Uhr = Stopwatch.StartNew
        Do While Hilfe Is Nothing AndAlso Uhr.Elapsed.TotalSeconds < 10
            Hilfe = Process.GetProcesses.FirstOrDefault(Function(P) Not Vorher.Contains(P.Id) AndAlso Aufruf(P).Contains("GBHS.exe "))
            Threading.Thread.Sleep(20)
        Loop
        Assert.NotNull(Hilfe)
        Try
            Assert.EndsWith(GB_Helper.Arbeitspfad & "de\RenleLor.gbhs /file:Archivieren ", Aufruf(Hilfe))
        Finally
            Hilfe.Kill()
        End Try
    End Sub

End Class
