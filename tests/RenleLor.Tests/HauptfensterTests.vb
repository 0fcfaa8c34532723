Public Class HauptfensterTests

    Public Sub New()
        Starten()
    End Sub

    <Fact>
    Public Sub NeueKategorieStehtInDerDatenbank()
        Dim Vorher As Integer = CInt(Wert("SELECT COUNT(*) FROM Kategorien"))
        Ausloesen(Hauptfenster.btn_Kategorie_Neu, "Click")
        Assert.Equal(Vorher + 1, CInt(Wert("SELECT COUNT(*) FROM Kategorien")))
    End Sub

End Class
