Imports System.Reflection
Imports DevComponents.AdvTree

Public Class HauptfensterTests
    Implements IDisposable

    Public Sub New()
        Starten()
    End Sub

    ''' <summary>Answers a test did not need are not given to the next test's dialogs.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Uhr As Timer In Uhren
            Uhr.Dispose()
        Next
        Uhren.Clear()
    End Sub

    <Fact>
    Public Sub NeueKategorieStehtInDerDatenbank()
        Dim Vorher As Integer = CInt(Wert("SELECT COUNT(*) FROM Kategorien"))
        Ausloesen(Hauptfenster.btn_Kategorie_Neu, "Click")
        Assert.Equal(Vorher + 1, CInt(Wert("SELECT COUNT(*) FROM Kategorien")))
    End Sub

    ' ---- Kategorien ----

    <Fact>
    Public Sub KategorieUmbenennenImBaum()
        Dim Kate As String = NeueKategorie("Alt")
        Waehlen(Kate)
        Ausloesen(Hauptfenster.btn_Kategorie_Umbenennen, "Click")
        Dim Editor As TextBox = Hauptfenster.Tree_Kategorien.Controls.OfType(Of TextBox).Single
        Editor.Text = "Neu"
        Taste(Editor, Keys.Enter)
        Assert.Equal("Neu", Wert("SELECT Bezeichnung FROM Kategorien WHERE KategorieID='" & Kate & "'"))
    End Sub

    <Fact>
    Public Sub KategorieLoeschenNimmtIhreDatentraegerMit()
        Dim Kate As String = NeueKategorie("Weg")
        Dim Disc As String = NeuerDatentraeger("In Weg", Kate)
        Waehlen(Kate)
        Antworten(DialogResult.Yes)
        Ausloesen(Hauptfenster.btn_Kategorie_Loeschen, "Click")
        Assert.Equal(0, CInt(Wert("SELECT COUNT(*) FROM Kategorien WHERE KategorieID='" & Kate & "'")))
        Assert.Equal(0, CInt(Wert("SELECT COUNT(*) FROM DiskList WHERE DiskID='" & Disc & "'")))
        Assert.False(File.Exists(GlobalSettings.Ordner_Datenbank & Disc & ".dscdb"))
    End Sub

    <Fact>
    Public Sub KategorieZeigtIhreDatentraeger()
        Dim Kate As String = NeueKategorie("Zeigen")
        Dim Disc As String = NeuerDatentraeger("Scheibe", Kate)
        Waehlen(Kate)
        Assert.Equal({Disc}, Hauptfenster.Tree_Datentraeger.Nodes.Cast(Of Node).Select(Function(n) n.Name).ToArray)
    End Sub

    <Fact>
    Public Sub DatentraegerPerMenueVerschieben()
        Dim Von As String = NeueKategorie("Von"), Nach As String = NeueKategorie("Nach")
        Dim Disc As String = NeuerDatentraeger("Wandert", Von)
        Waehlen(Von)
        Ausloesen(Hauptfenster.Kontext_Datentraeger, "PopupOpen", New DevComponents.DotNetBar.PopupOpenEventArgs)
        Dim Ziel = Hauptfenster.mnu_MoveToKate.SubItems.Cast(Of DevComponents.DotNetBar.ButtonItem).Single(Function(b) b.Name = Nach)
        Ausloesen(Ziel, "Click")
        Assert.Equal(Nach, Wert("SELECT KateID FROM DiskList WHERE DiskID='" & Disc & "'"))
        Assert.Empty(Hauptfenster.Tree_Datentraeger.Nodes)
    End Sub

    <Fact>
    Public Sub DatentraegerPerZiehenVerschieben()
        Dim Von As String = NeueKategorie("Zug"), Nach As String = NeueKategorie("Ziel")
        Dim Disc As String = NeuerDatentraeger("Gezogen", Von)
        Waehlen(Von)
        Dim Baum As AdvTree = Hauptfenster.Tree_Kategorien
        Baum.FindNodeByName(Nach).EnsureVisible()
        Dim Y As Integer = 0
        Do Until Baum.GetNodeAt(New Point(40, Y)) Is Baum.FindNodeByName(Nach)
            Y += 2
        Loop
        ' The drop lands where the mouse is, on the target category, with the IDs the drag carries.
        Cursor.Position = Baum.PointToScreen(New Point(40, Y))
        SetzeFeld("isOnDrag", True)
        Aufrufen(Baum, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, Disc), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Equal(Nach, Wert("SELECT KateID FROM DiskList WHERE DiskID='" & Disc & "'"))
    End Sub

    <Fact>
    Public Sub AlleAktualisierenLaedtNeueKategorie()
        Dim Kate As String = "k-" & Guid.NewGuid.ToString
        Ausfuehren(oConnConStr, "INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort, Beschreibung, Frei1, Frei2, Frei3, Frei4, Frei5) VALUES (?, 'Von aussen', 0, '', '', '', '', '', '')", Kate)
        Ausloesen(Hauptfenster.btn_RefreshAll, "Click")
        Assert.NotNull(Hauptfenster.Tree_Kategorien.FindNodeByName(Kate))
    End Sub

    <Fact>
    Public Sub AnzahlJeKategorieVomHintergrund()
        Dim Kate As String = NeueKategorie("Zaehlt")
        NeuerDatentraeger("Eins", Kate)
        NeuerDatentraeger("Zwei", Kate)
        JetztZaehlen = True
        Dim Zelle As Cell = Hauptfenster.Tree_Kategorien.FindNodeByName(Kate).Cells(1)
        Warten(Function() Zelle.Text = "(2)")
        Assert.Equal("(2)", Zelle.Text)
    End Sub

    <Fact>
    Public Sub AlleUndOhneKategorieBleibenFest()
        For Each Name As String In {"ALLE", "KEINE"}
            Waehlen(Name)
            Assert.False(Hauptfenster.btn_Kategorie_Umbenennen.Enabled)
            Assert.False(Hauptfenster.btn_Kategorie_Loeschen.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub NachOhneKategorieVerschieben()
        Dim Kate As String = NeueKategorie("Raus")
        Dim Disc As String = NeuerDatentraeger("Heimatlos", Kate)
        Waehlen(Kate)
        Ausloesen(Hauptfenster.Kontext_Datentraeger, "PopupOpen", New DevComponents.DotNetBar.PopupOpenEventArgs)
        Ausloesen(Hauptfenster.mnu_MoveToKate.SubItems.Cast(Of DevComponents.DotNetBar.BaseItem).Single(Function(b) b.Name = "KEINE"), "Click")
        Assert.Equal("", Wert("SELECT KateID FROM DiskList WHERE DiskID='" & Disc & "'"))
        Waehlen("KEINE")
        Assert.NotNull(Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc))
    End Sub

    ' ---- Datenträger ----

    <Fact>
    Public Sub ArchivierenOeffnetDasFenster()
        Offen()
        ' Until the program's minimum revision has been checked online, the first two tries only
        ' say so (VersionOK); the user confirms and tries again.
        Antworten(DialogResult.OK, 2)
        For Versuch As Integer = 1 To 3
            If Application.OpenForms.OfType(Of frm_Archivieren).Any Then Exit For
            Ausloesen(Hauptfenster.btn_Archivieren, "Click")
        Next
        Dim Fenster As Form = Application.OpenForms.OfType(Of frm_Archivieren).FirstOrDefault
        Assert.NotNull(Fenster)
        Fenster.Dispose()
    End Sub

    <Fact>
    Public Sub DatentraegerWaehlenZeigtInfoUndDateiliste()
        Dim Disc As String = NeuerDatentraeger("Sicht", NeueKategorie("Sicht"))
        DiscWaehlen(Disc)
        Assert.Equal("Sicht", Hauptfenster.txt_Bezeichnung.Text)
        Assert.Equal("Regal", Hauptfenster.txt_Aufbewahrungsort.Text)
        Assert.Equal({"Musik", "liesmich.txt", "start.bat", "zahlen.csv"}, Zeilen())
    End Sub

    <Fact>
    Public Sub MehrereDatentraegerWaehlen()
        Dim Kate As String = NeueKategorie("Mehrere")
        NeuerDatentraeger("A", Kate)
        NeuerDatentraeger("B", Kate)
        Waehlen(Kate)
        Ausloesen(Hauptfenster.btn_AlleDatentraegerMarkieren, "Click")
        Assert.Equal(2, Hauptfenster.Tree_Datentraeger.SelectedNodes.Count)
        Assert.StartsWith("2 ", Hauptfenster.LabelX19.Text)
        Assert.False(Hauptfenster.txt_Bezeichnung.Enabled)
    End Sub

    <Fact>
    Public Sub DatentraegerFelderBearbeiten()
        Dim Disc As String = NeuerDatentraeger("Vorher", NeueKategorie("Felder"))
        DiscWaehlen(Disc)
        Hauptfenster.txt_Bezeichnung.Text = "Nachher"
        Hauptfenster.txt_DatentraegerNr.Text = "Nr 2"
        Hauptfenster.txt_Aufbewahrungsort.Text = "Keller"
        Hauptfenster.txt_Datentraegernotiz.Text = "Kratzer"
        Assert.Equal({"Nachher", "Nr 2", "Keller", "Kratzer"}, Zeile("DiskBezeichnung, DNo1, Aufbewahrung, DiskNotiz", Disc))
        Assert.Equal("Nachher", Hauptfenster.Tree_Datentraeger.SelectedNode.Text)
    End Sub

    <Fact>
    Public Sub AudioCDFelderBearbeiten()
        Dim Disc As String = NeuerDatentraeger("Platte", NeueKategorie("Audio"), Audio:=True)
        DiscWaehlen(Disc)
        Hauptfenster.txt_AudioCD_Album.Text = "Album"
        Hauptfenster.txt_AudioCD_Interpret.Text = "Band"
        Hauptfenster.txt_AudioCD_Genre.Text = "Rock"
        Hauptfenster.txt_AudioCD_Jahr.Text = "1999"
        Hauptfenster.txt_AudioCD_Nummer.Text = "7"
        Hauptfenster.txt_AudioCD_Aufbewort.Text = "Schrank"
        Hauptfenster.txt_AudioCD_Notiz.Text = "Live"
        Assert.Equal({"Album", "Album", "Band", "Rock", "1999", "7", "Schrank", "Live"},
                     Zeile("DiskBezeichnung, ACAlbum, ACArtist, ACGenre, ACYear, DNo1, Aufbewahrung, DiskNotiz", Disc))
    End Sub

    <Fact>
    Public Sub AudioCDTitelImGitterBearbeiten()
        Dim Disc As String = NeuerDatentraeger("Spuren", NeueKategorie("Spuren"), Audio:=True)
        DiscWaehlen(Disc)
        Dim Gitter = Hauptfenster.Grid_AudioTracks
        Assert.Equal(6, Gitter.Rows.Count)
        Bearbeiten(Gitter, 2, 1, "Zweites Lied")
        Assert.Equal("Zweites Lied", DiscWert("SELECT ACTitle FROM DiskFiles WHERE ACTrackNo=2", Disc))
    End Sub

    <Fact>
    Public Sub DatentraegerSymbolAendern()
        Dim Disc As String = NeuerDatentraeger("Symbol", NeueKategorie("Symbol"))
        DiscWaehlen(Disc)
        Ausloesen(Hauptfenster.btn_DriveIcon05, "Click")
        Assert.True(File.Exists(CacheOrdner & "Media\" & Disc & "\Driveicon_16.png"))
        Assert.True(File.Exists(GlobalSettings.Ordner_Datenbank & Disc & ".DSC3extended2"))
        ' The disc's node shows the new small image.
        Assert.Equal(16, Hauptfenster.Tree_Datentraeger.SelectedNode.Image.Width)
    End Sub

    <Fact>
    Public Sub DatentraegerLoeschen()
        Dim Disc As String = NeuerDatentraeger("Loeschen", NeueKategorie("Loeschen"))
        DiscWaehlen(Disc)
        Antworten(DialogResult.Yes)
        Ausloesen(Hauptfenster.btn_DTLoeschen, "Click")
        Assert.Equal(0, CInt(Wert("SELECT COUNT(*) FROM DiskList WHERE DiskID='" & Disc & "'")))
        Assert.False(File.Exists(GlobalSettings.Ordner_Datenbank & Disc & ".dscdb"))
        Assert.Empty(Hauptfenster.Tree_Datentraeger.Nodes)
    End Sub

    <Fact>
    Public Sub DatentraegerBleibtBeiNein()
        Dim Disc As String = NeuerDatentraeger("Bleibt", NeueKategorie("Bleibt"))
        DiscWaehlen(Disc)
        Antworten(DialogResult.No)
        Ausloesen(Hauptfenster.btn_DTLoeschen, "Click")
        Assert.Equal(1, CInt(Wert("SELECT COUNT(*) FROM DiskList WHERE DiskID='" & Disc & "'")))
        Assert.True(File.Exists(GlobalSettings.Ordner_Datenbank & Disc & ".dscdb"))
    End Sub

    <Fact>
    Public Sub DatentraegerInfoFenster()
        Dim Disc As String = NeuerDatentraeger("Info", NeueKategorie("Info"))
        DiscWaehlen(Disc)
        Ausloesen(Hauptfenster.Mnu_DrInfo, "Click")
        Dim Fenster As frm_DRInfos = Application.OpenForms.OfType(Of frm_DRInfos).Single
        Warten(Function() Fenster.txt_Bezeichnung.Text <> "")
        Assert.Equal("Info", Fenster.txt_Bezeichnung.Text)
        Fenster.Close()
    End Sub

    ' ---- Dateien und Ordner ----

    <Fact>
    Public Sub OrdnerbaumAufklappen()
        Dim Kate As String = NeueKategorie("Baum")
        NeuerDatentraeger("Erste", Kate)
        Dim Disc As String = NeuerDatentraeger("Zweite", Kate)
        Waehlen(Kate)
        Dim Knoten As Node = Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc)
        Knoten.Expanded = True
        ' A folder list still loading for another disc is ended first; tmr_CancelAndLoadTreeNode loads this one then.
        Warten(Function() Not Hauptfenster.tmr_CancelAndLoadTreeNode.Enabled)
        Assert.Equal("Musik", Knoten.Nodes.Cast(Of Node).Single.Text)
        Assert.Equal("Alt", Knoten.Nodes(0).Nodes.Cast(Of Node).Single.Text)
    End Sub

    <Fact>
    Public Sub KontextmenueDerDateiliste()
        DiscWaehlen(NeuerDatentraeger("Menue", NeueKategorie("Menue")))
        Dim Offene As New List(Of String)
        For Each Menue In {Hauptfenster.Kontext_OrdnerListe, Hauptfenster.Kontext_Dateiliste, Hauptfenster.mnu_Spalten}
            AddHandler Menue.PopupOpen, Sub() Offene.Add(Menue.Name)
        Next
        Rechtsklick(0)
        Rechtsklick(1)
        Rechtsklick(2)
        Assert.Equal({"mnu_Spalten", "Kontext_OrdnerListe", "Kontext_Dateiliste"}, Offene)
        Assert.True(Hauptfenster.btn_DateiOeffnen.Visible)
    End Sub

    <Fact>
    Public Sub OrdnerInDerListeOeffnen()
        Dim Disc As String = NeuerDatentraeger("Ordner", NeueKategorie("Ordner"))
        DiscWaehlen(Disc)
        Hauptfenster.Grid_Dateiliste.Select(1, 0, 1, 0, True)
        Aufrufen(Hauptfenster.Grid_Dateiliste, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(Disc & "Musik\", Hauptfenster.Tree_Datentraeger.SelectedNode.Name)
        Assert.Equal({"Alt", "lied.mp3"}, Zeilen())
    End Sub

    <Fact>
    Public Sub DateiOeffnenStartetDasOriginal()
        DiscWaehlen(NeuerDatentraeger("Start", NeueKategorie("Start")))
        Dim Marke As String = Original("liesmich.txt")
        Hauptfenster.Grid_Dateiliste.Select(2, 0, 2, 0, True)
        Aufrufen(Hauptfenster.Grid_Dateiliste, "OnDoubleClick", EventArgs.Empty)
        Warten(Function() File.Exists(Marke))
        Assert.True(File.Exists(Marke))
    End Sub

    <Fact>
    Public Sub GefaehrlicheDateiNurNachWarnung()
        DiscWaehlen(NeuerDatentraeger("Gefahr", NeueKategorie("Gefahr")))
        Dim Marke As String = Original("start.bat")
        Beantwortet.Clear()
        Antworten(DialogResult.Yes)
        Hauptfenster.Grid_Dateiliste.Select(3, 0, 3, 0, True)
        Aufrufen(Hauptfenster.Grid_Dateiliste, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({GetType(frm_WarnungGefaehrliche_Datei)}, Beantwortet)
        Warten(Function() File.Exists(Marke))
        Assert.True(File.Exists(Marke))
    End Sub

    <Fact>
    Public Sub VerschobenesOriginalWirdGesucht()
        ' The disc's original folder holds no zahlen.csv.
        DiscWaehlen(NeuerDatentraeger("Weg", NeueKategorie("Verschoben")))
        Beantwortet.Clear()
        Antworten(DialogResult.Cancel)
        Hauptfenster.Grid_Dateiliste.Select(4, 0, 4, 0, True)
        Aufrufen(Hauptfenster.Grid_Dateiliste, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({GetType(frm_DateiOeffnenSuchen)}, Beantwortet)
        Assert.Equal("zahlen.csv", DateiOeffnenSuchen_OrdnerDateiname)
    End Sub

    <Fact>
    Public Sub DateiUndOrdnerNotizBearbeiten()
        Dim Disc As String = NeuerDatentraeger("Notizen", NeueKategorie("Notizen"))
        DiscWaehlen(Disc)
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        Gitter.Select(2, 6, 2, 6, True)
        Aufrufen(Gitter, "OnDoubleClick", EventArgs.Empty)
        Dim Editor As TextBox = Gitter.Controls.OfType(Of TextBox).Single(Function(t) t.Visible)
        Editor.Text = "Wichtig"
        Taste(Editor, Keys.Enter)
        Assert.Equal("Wichtig", DiscWert("SELECT Notiz FROM DiskFiles WHERE Nmmr=1", Disc))
        Hauptfenster.Tree_Datentraeger.SelectedNode = Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc & "Musik\")
        Assert.Equal("Lieder", Hauptfenster.txt_OrdnerNotiz.Text)
        Hauptfenster.txt_OrdnerNotiz.Text = "Neue Lieder"
        Assert.Equal("Neue Lieder", DiscWert("SELECT Notiz FROM OrdnerNotizen WHERE Ordner='\Musik\'", Disc))
    End Sub

    <Fact>
    Public Sub OrdnerImBaumLoeschen()
        Dim Disc As String = NeuerDatentraeger("Baumloeschen", NeueKategorie("Baumloeschen"))
        DiscWaehlen(Disc)
        Hauptfenster.Tree_Datentraeger.SelectedNode = Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc & "Musik\")
        Antworten(DialogResult.Yes)
        Ausloesen(Hauptfenster.mnu_OrdnerLoeschen, "Click")
        Assert.Equal(0, CInt(DiscWert("SELECT COUNT(*) FROM DiskFiles WHERE Ordner LIKE '\Musik\%'", Disc)))
        Assert.Equal(3, CInt(DiscWert("SELECT COUNT(*) FROM DiskFiles", Disc)))
        Assert.Single(GBFF.LoadArrayList(CacheOrdner & "Media\" & Disc & "\Folder.lst"))
        Assert.Empty(Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc).Nodes)
    End Sub

    <Fact>
    Public Sub OrdnerInDerListeLoeschen()
        Dim Disc As String = NeuerDatentraeger("Listenloeschen", NeueKategorie("Listenloeschen"))
        DiscWaehlen(Disc)
        Rechtsklick(1)
        Antworten(DialogResult.Yes)
        Ausloesen(Hauptfenster.mnu_OrdnerLoeschen2, "Click")
        Assert.Equal(0, CInt(DiscWert("SELECT COUNT(*) FROM DiskFiles WHERE Ordner LIKE '\Musik\%'", Disc)))
        Assert.Equal({"liesmich.txt", "start.bat", "zahlen.csv"}, Zeilen())
    End Sub

    <Fact>
    Public Sub DateiLoeschen()
        Dim Disc As String = NeuerDatentraeger("Dateiloeschen", NeueKategorie("Dateiloeschen"))
        DiscWaehlen(Disc)
        Rechtsklick(3)
        Antworten(DialogResult.Yes)
        Ausloesen(Hauptfenster.btn_DateiLoeschen, "Click")
        Assert.Equal(0, CInt(DiscWert("SELECT COUNT(*) FROM DiskFiles WHERE Dateiname='start.bat'", Disc)))
        Assert.Equal({"Musik", "liesmich.txt", "zahlen.csv"}, Zeilen())
    End Sub

    <Fact>
    Public Sub VorschauDerGewaehltenDatei()
        DiscWaehlen(NeuerDatentraeger("Vorschau", NeueKategorie("Vorschau")))
        Hauptfenster.Grid_Dateiliste.Select(2, 0, 2, 0, True)
        Assert.Equal("Vorschau von liesmich", Hauptfenster.TextBox_Preview.Text)
        Assert.Same(Hauptfenster.TabItem_Txt, Hauptfenster.TabControl_Preview.SelectedTab)
    End Sub

    <Fact>
    Public Sub SpaltenAusblendenUndZuruecksetzen()
        DiscWaehlen(NeuerDatentraeger("Spalten", NeueKategorie("Spalten")))
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        Ausloesen(Hauptfenster.btn_SP1, "Click")
        Assert.False(Gitter.Cols("NAME_1").Visible)
        Assert.NotEqual(0, CUsettings.SpaltenSet.Hidden(1))
        Ausloesen(Hauptfenster.btn_ResetColView, "Click")
        Assert.True(Gitter.Cols("NAME_1").Visible)
        Assert.Equal(0, CUsettings.SpaltenSet.Hidden(1))
    End Sub

    <Fact>
    Public Sub SpaltenbreiteNachInhalt()
        DiscWaehlen(NeuerDatentraeger("Breite", NeueKategorie("Breite")))
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        Gitter.Cols(0).Width = 10
        Ausloesen(Hauptfenster.btn_AutoSizeCols, "Click")
        Assert.True(Gitter.Cols(0).Width > TextRenderer.MeasureText("liesmich.txt", Gitter.Font).Width)
    End Sub

    <Fact>
    Public Sub NachGroesseSortieren()
        DiscWaehlen(NeuerDatentraeger("Sortieren", NeueKategorie("Sortieren")))
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        Klick(Gitter, New Point(Gitter.Cols(0).Width + Gitter.Cols(1).Width \ 2, 5), MouseButtons.Left)
        Assert.Equal({"Musik", "zahlen.csv", "start.bat", "liesmich.txt"}, Zeilen())
        Assert.EndsWith("kByte", CStr(Gitter.GetData(4, 1)))
    End Sub

    <Fact>
    Public Sub ZeilenumbruchUmschalten()
        DiscWaehlen(NeuerDatentraeger("Umbruch", NeueKategorie("Umbruch")))
        Dim Vorher As Boolean = CUsettings.SpaltenSet.RowWordWrap
        Ausloesen(Hauptfenster.btn_RowWordWrap, "Click")
        Assert.Equal(Not Vorher, CUsettings.SpaltenSet.RowWordWrap)
        Assert.Equal(Not Vorher, GridCS_Normal.WordWrap)
        Assert.Equal(Not Vorher, Hauptfenster.btn_RowWordWrap2.Checked)
    End Sub

    ' ---- helpers ----

    ''' <summary>
    ''' The disc's original file in its folder (OrigDriveLetter) as a small program that leaves a
    ''' mark when it is started; returns the mark's path.
    ''' </summary>
    Private Shared Function Original(ByVal Name As String) As String
        Dim Pfad As String = Ordner.TrimEnd("\"c) & "/Original/"
        Dim Marke As String = Pfad & Guid.NewGuid.ToString & ".mark"
        Directory.CreateDirectory(Pfad)
        File.WriteAllText(Pfad & Name, "#!/bin/sh" & vbLf & "touch '" & Marke & "'" & vbLf)
        Process.Start("chmod", "+x " & Pfad & Name).WaitForExit()
        Return Marke
    End Function

    ''' <summary>A right click on a row of the file list (0 is the header), its rows selected first.</summary>
    Private Shared Sub Rechtsklick(ByVal Reihe As Integer)
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        If Reihe > 0 Then Gitter.Select(Reihe, 0, Reihe, 0, True)
        Dim Y As Integer = 0
        Do
            Cursor.Position = Gitter.PointToScreen(New Point(20, Y))
            Y += 2
        Loop Until Gitter.MouseRow = Reihe
        Klick(Gitter, Gitter.PointToClient(Cursor.Position), MouseButtons.Right)
    End Sub

    ''' <summary>Press and release of a mouse button at a point of a control.</summary>
    Private Shared Sub Klick(ByVal Ziel As Control, ByVal Punkt As Point, ByVal Knopf As MouseButtons)
        Cursor.Position = Ziel.PointToScreen(Punkt)
        Aufrufen(Ziel, "OnMouseDown", New MouseEventArgs(Knopf, 1, Punkt.X, Punkt.Y, 0))
        Aufrufen(Ziel, "OnMouseUp", New MouseEventArgs(Knopf, 1, Punkt.X, Punkt.Y, 0))
    End Sub

    ''' <summary>Selects the disc (in its category) in the disc tree.</summary>
    Private Shared Sub DiscWaehlen(ByVal Disc As String)
        Waehlen(CStr(Wert("SELECT KateID FROM DiskList WHERE DiskID='" & Disc & "'")))
        Hauptfenster.Tree_Datentraeger.SelectedNode = Hauptfenster.Tree_Datentraeger.FindNodeByName(Disc)
    End Sub

    ''' <summary>Column 0 (the names) of the file list's rows.</summary>
    Private Shared Function Zeilen() As String()
        Dim Gitter = Hauptfenster.Grid_Dateiliste
        Return Enumerable.Range(1, Gitter.Rows.Count - 1).Select(Function(r) CStr(Gitter.GetData(r, 0))).ToArray
    End Function

    ''' <summary>The disc's values in those DiskList columns, as text.</summary>
    Private Shared Function Zeile(ByVal Spalten As String, ByVal Disc As String) As String()
        Return Split(Spalten, ", ").Select(Function(S) CStr(Wert("SELECT " & S & " FROM DiskList WHERE DiskID='" & Disc & "'"))).ToArray
    End Function

    ''' <summary>Edits a grid cell as the user does: select it, start editing, type, Enter.</summary>
    Private Shared Sub Bearbeiten(ByVal Gitter As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Reihe As Integer, ByVal Spalte As Integer, ByVal Text As String)
        Gitter.Select(Reihe, Spalte, Reihe, Spalte, True)
        Gitter.AllowEditing = True
        Gitter.StartEditing()
        Dim Editor As TextBox = Gitter.Controls.OfType(Of TextBox).Single(Function(t) t.Visible)
        Editor.Text = Text
        Taste(Editor, Keys.Enter)
    End Sub

    ''' <summary>The first value of a query on a disc's own database.</summary>
    Private Shared Function DiscWert(ByVal Abfrage As String, ByVal Disc As String) As Object
        Dim Programm As Assembly = GetType(frmMain).Assembly
        Dim Conn As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbConnection"), Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & Disc & ".dscdb"))
        Conn.Open()
        DiscWert = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbCommand"), Abfrage, Conn).ExecuteScalar()
        Conn.Close()
    End Function

    ''' <summary>The main window on the screen, its start-up (tmr_Load) done.</summary>
    Private Shared Sub Offen()
        If Hauptfenster.Visible Then Return
        Hauptfenster.Show()
        MainBlended = True
        Warten(Function() CBool(Feld("LoadComplete")))
    End Sub

    Private Shared Function Feld(ByVal Name As String) As Object
        Return GetType(frmMain).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Hauptfenster)
    End Function

    Private Shared Sub SetzeFeld(ByVal Name As String, ByVal Wert As Object)
        GetType(frmMain).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Hauptfenster, Wert)
    End Sub

    ''' <summary>Lets the window's timers and messages run until Bedingung holds (at most 20 s).</summary>
    Private Shared Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(20)
        Do Until Bedingung() OrElse Now > Ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared ReadOnly Uhren As New List(Of Timer)

    ''' <summary>The dialogs answered so far (Antworten), by their type.</summary>
    Private Shared ReadOnly Beantwortet As New List(Of Type)

    ''' <summary>Answers the next Anzahl modal dialogs as the user would, each with that result.</summary>
    Private Shared Sub Antworten(ByVal Antwort As DialogResult, Optional ByVal Anzahl As Integer = 1)
        Dim Uhr As New Timer With {.Interval = 100}
        Uhren.Add(Uhr)
        AddHandler Uhr.Tick,
            Sub()
                For Each F As Form In Application.OpenForms
                    If F.Modal AndAlso F.DialogResult = DialogResult.None Then
                        Beantwortet.Add(F.GetType)
                        F.DialogResult = Antwort
                        Anzahl -= 1
                        If Anzahl = 0 Then Uhr.Dispose()
                        Return
                    End If
                Next
            End Sub
        Uhr.Start()
    End Sub

    Private Shared Sub Taste(ByVal Ziel As Control, ByVal Code As Keys)
        Aufrufen(Ziel, "OnKeyDown", New KeyEventArgs(Code))
    End Sub

    ''' <summary>Raises a WinForms control's event through its On... method.</summary>
    Private Shared Sub Aufrufen(ByVal Ziel As Control, ByVal Methode As String, ByVal Argumente As EventArgs)
        Ziel.GetType.GetMethod(Methode, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {Argumente.GetType}, Nothing).Invoke(Ziel, {Argumente})
    End Sub

    ''' <summary>Selects the category with that ID in the category tree.</summary>
    Private Shared Sub Waehlen(ByVal Kate As String)
        Offen()
        Hauptfenster.Tree_Kategorien.SelectedNode = Hauptfenster.Tree_Kategorien.FindNodeByName(Kate)
        ' The first disc's selection, made while the list loads, is carried out by tmr_DRVLoad afterwards.
        Warten(Function() Not Hauptfenster.tmr_DRVLoad.Enabled)
    End Sub

    ''' <summary>A category made with the ribbon button and named in its in-place editor; its ID.</summary>
    Private Shared Function NeueKategorie(ByVal Name As String) As String
        Offen()
        Ausloesen(Hauptfenster.btn_Kategorie_Neu, "Click")
        Dim Editor As TextBox = Hauptfenster.Tree_Kategorien.Controls.OfType(Of TextBox).Single
        Editor.Text = Name
        Taste(Editor, Keys.Enter)
        Return Hauptfenster.Tree_Kategorien.SelectedNode.Name
    End Function

    Private Shared Sub Ausfuehren(ByVal Verbindung As String, ByVal Befehl As String, ParamArray Werte() As Object)
        ' The program's own OLE DB stand-in (compiled into it) over its SQLite files.
        Dim Programm As Assembly = GetType(frmMain).Assembly
        Dim Conn As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbConnection"), Verbindung)
        Conn.Open()
        Dim Cmd As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbCommand"), Befehl, Conn)
        For Each W As Object In Werte
            Cmd.Parameters.AddWithValue("?", W)
        Next
        Cmd.ExecuteNonQuery()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' A disc as archiving stores it: its DiskList row; its own database from the template in
    ''' Tools1.cto with liesmich.txt, start.bat and zahlen.csv in the root, "\Musik\lied.mp3" and
    ''' "\Musik\Alt\alt.txt" (as audio CD: tracks 1 to 5), a note on "\Musik\"; the text preview of
    ''' liesmich.txt in its preview archive; its folder list (Folder.lst) in its cache folder.
    ''' Its original folder (OrigDriveLetter) is Ordner\Original. Returns its DiskID.
    ''' </summary>
    Private Shared Function NeuerDatentraeger(ByVal Name As String, Optional ByVal Kate As String = "", Optional ByVal Audio As Boolean = False) As String
        Dim ID As String = "{" & Guid.NewGuid.ToString & "}"
        Ausfuehren(oConnConStr, "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, DrAvailableFreeSpace, DrDriveFormat, DrDriveType, DrName, " &
                   "DrTotalFreeSpace, DrTotalSize, DrVolumeLabel, DiskNotiz, OrigDriveLetter, ACAlbum, ACArtist, ACGenre, ACNote, ACYear, DNo1, Dno2, FolderArr, Coverbild, KateID, Filter, Aufbewahrung) " &
                   "VALUES (?, ?, ?, ?, ?, 0, 'ISO9660', 5, 'X:\', 0, 1000000, 'LABEL', 'Notiz', ?, '', '', '', '', '', 'Nr 1', 0, '', '', ?, '', 'Regal')",
                   ID, If(Audio, 1, 0), If(Audio, 1, 0), Now, Name, Ordner & "Original", Kate)
        WP.Entpacke_AusTools("Disk.dscdb", SessionTemp, False, False)
        File.Move(SessionTemp & "Disk.dscdb", GlobalSettings.Ordner_Datenbank & ID & ".dscdb")
        Dim Dateien As String = Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & ID & ".dscdb")
        Dim Nr As Integer = 0
        For Each D As String() In {({"\", "liesmich.txt", "10000"}), ({"\", "start.bat", "2048"}), ({"\", "zahlen.csv", "900"}), ({"\Musik\", "lied.mp3", "2048"}), ({"\Musik\Alt\", "alt.txt", "2048"})}
            Nr += 1
            Ausfuehren(Dateien, "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Groesse, Attr, LastWrite, PicW, PicH, PicRes, SuchIndex, ID3Album, ID3Artist, ID3Genre, " &
                       "ID3Title, ID3Track, ID3Year, ID3Bitrate, ID3Duration, ACTrackNo, ACTitle, ACDuration, Notiz, PrevExist, MInfo) VALUES (?, ?, ?, ?, ?, ?, 'A', ?, 0, 0, 0, '', '', '', '', '', '', '', 0, '', ?, ?, '3:20', '', ?, 0)",
                       ID, Nr, D(0), D(1), D(1).Split("."c)(1), CDbl(D(2)), New Date(2020, 5, 1, 14, 30, 0), Nr, "Spur " & Nr, If(Nr = 1, 1, 0))
        Next
        File.WriteAllText(SessionTemp & "1.txt", "Vorschau von liesmich", Text.Encoding.Unicode)
        GBFF.ZIPP_Eine_DateiHinzufuegen(GlobalSettings.Ordner_Datenbank & ID & ".DSC3extended3", SessionTemp & "1.txt", "<ARCHIVE_PASSWORD>")
        Ausfuehren(Dateien, "INSERT INTO OrdnerNotizen (DiskID, Ordner, Notiz) VALUES (?, '\Musik\', 'Lieder')", ID)
        GBFF.MakeDir(CacheOrdner & "Media\" & ID & "\")
        GBFF.SaveArrayList(CacheOrdner & "Media\" & ID & "\Folder.lst", New ArrayList From {
            ID & ":\¦¦(X:) " & Name & "¦¦",
            ID & ":\Musik\¦" & ID & ":\¦Musik¦A¦#5/1/2020 02:30:00 PM#",
            ID & ":\Musik\Alt\¦" & ID & ":\Musik\¦Alt¦A¦#5/1/2020 02:30:00 PM#"})
        Return ID
    End Function

End Class
