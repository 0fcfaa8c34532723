Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports DevComponents.AdvTree

Public Class SucheDruckTests

    ''' <summary>The program's main window, shown and loaded: both windows are opened from it.</summary>
    Public Sub New()
        Starten()
        MainBlended = True
        Hauptfenster.Show()
        Warten(Function() CBool(GetType(frmMain).GetField("LoadComplete", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Hauptfenster)))
    End Sub

    <Fact>
    Public Sub SucheFindetDateiNachNamenUndNachNotizAlsGanzesWort()
        Datentraeger("Suchdisk", {"\Fotos\", "Urlaub 2019.jpg", ""}, {"\Fotos\", "Urlaubsplan.txt", ""}, {"\Texte\", "Liste.doc", "Packliste für den Urlaub am Meer"})
        Dim Suche As New frm_SucheErweitert With {.Name = "SucheErweitert_Test"}
        Suche.Show()
        Warten(Function() Suche.Tree_Suchergebnis.Columns.Count = 8)
        Assert.Contains(Hauptfenster.btn_OpenForms.SubItems.Cast(Of DevComponents.DotNetBar.ButtonItem), Function(b) b.Tag = Suche.Name)

        Suche.chk_Suchen_GanzesWort.Checked = True
        Suche.txt_Benutzersuche.Text = "Urlaub"
        Ausloesen(Suche.txt_Benutzersuche, "ButtonCustomClick")

        Dim Treffer = Suche.Tree_Suchergebnis.Nodes.Cast(Of Node).SelectMany(Function(d) d.Nodes.Cast(Of Node)).Select(Function(n) n.TagString).ToList
        Assert.Contains("File|\Fotos\|Urlaub 2019.jpg", Treffer)
        Assert.Contains("File|\Texte\|Liste.doc", Treffer)
        Assert.DoesNotContain("File|\Fotos\|Urlaubsplan.txt", Treffer)
        Suche.Close()
    End Sub

    <Fact>
    Public Sub SucheFindetDateiInDokumentvorschau()
        Dim DiskID As String = Datentraeger("Vorschaudisk", {"\Texte\", "Weg.txt", ""})
        Ausfuehren(Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"), "UPDATE DiskFiles SET SuchIndex=?", "Am Zebrastreifen warten")
        Dim Suche As New frm_SucheErweitert With {.Name = "SucheErweitert_Vorschau"}
        Suche.Show()
        Warten(Function() Suche.Tree_Suchergebnis.Columns.Count = 8)
        Suche.chk_Suchen_Dokumentvorschauen.Checked = True
        Suche.txt_Benutzersuche.Text = "Zebrastreifen"
        Ausloesen(Suche.txt_Benutzersuche, "ButtonCustomClick")
        Assert.Contains("File|\Texte\|Weg.txt", Suche.Tree_Suchergebnis.Nodes.Cast(Of Node).SelectMany(Function(d) d.Nodes.Cast(Of Node)).Select(Function(n) n.TagString))
        Suche.Close()
    End Sub

    <Fact>
    Public Sub GehezuBleibtNachDemKategoriewechselAufDerDatei()
        Dim DiskID As String = Datentraeger("Gehezudisk", {"\Texte\", "Anfang.txt", ""}, {"\Texte\", "Ziel.txt", ""})
        Hauptfenster.Tree_Kategorien.SelectedNode = Hauptfenster.Tree_Kategorien.FindNodeByName("ALLE")
        Dim Suche As New frm_SucheErweitert With {.Name = "SucheErweitert_Gehezu"}
        Suche.Show()
        Warten(Function() Suche.Tree_Suchergebnis.Columns.Count = 8)
        Suche.chk_Suchen_GanzesWort.Checked = False
        Suche.txt_Benutzersuche.Text = "Ziel"
        Ausloesen(Suche.txt_Benutzersuche, "ButtonCustomClick")
        Suche.Tree_Suchergebnis.SelectedNode = Suche.Tree_Suchergebnis.Nodes(0).Nodes(0)
        Ausloesen(Suche.btn_Gehezu1, "Click")
        Dim Bis As Date = Now.AddSeconds(1)
        Warten(Function() Now > Bis)
        Suche.Close()
        Assert.Equal(DiskID & "Texte\", Hauptfenster.Tree_Datentraeger.SelectedNode.Name)
        Dim Liste As C1FlexGrid = Hauptfenster.Grid_Dateiliste
        Assert.Equal("Ziel.txt", CStr(Liste(Enumerable.Range(0, Liste.Rows.Count).Single(Function(r) Liste.Rows(r).Selected), 0)))
    End Sub

    <Theory>
    <InlineData("_XLS", "xls")>
    <InlineData("_XLSX", "xlsx")>
    <InlineData("_TXT", "txt")>
    <InlineData("U_docx", "docx")>
    <InlineData("U_doc", "doc")>
    <InlineData("U_rtf", "rtf")>
    <InlineData("U_pdf", "pdf")>
    Public Sub ExportSchreibtDieZeilenDerUebersicht(ByVal Knopf As String, ByVal Endung As String)
        Datentraeger("Druckdisk " & Endung)
        CUsettings.DruckenExport.Bereich = 0
        CUsettings.DruckenExport.NotOpenExport = True
        Dim Druck As New frm_DruckExport
        Druck.Show()
        Warten(Function() Not Druck.tmr_Load.Enabled)
        Dim Datei As String = Ordner & "Export." & Endung

        SpeichernAls(Druck.SaveFileDialog1, Datei)
        CType(GetType(frm_DruckExport).GetProperty("btn_Save" & Knopf, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Druck), Button).PerformClick()

        Dim Inhalt As String = Lesen(Datei)
        Assert.Contains("Druckdisk " & Endung, Inhalt)
        For r As Integer = 1 To Druck.Grid1.Rows.Count - 1
            Assert.Contains(CStr(Druck.Grid1(r, 0)), Inhalt)
        Next
        Druck.Close()
    End Sub

    <Fact>
    Public Sub DateilisteIstDasRasterDesHauptfensters()
        Datentraeger("Listendisk", {"\Musik\", "Lied eins.mp3", ""}, {"\Musik\", "Lied zwei.mp3", ""})
        Dim Suche As New frm_SucheErweitert With {.Name = "SucheErweitert_Liste"}
        Suche.Show()
        Warten(Function() Suche.Tree_Suchergebnis.Columns.Count = 8)
        Suche.txt_Benutzersuche.Text = "Lied eins"
        Ausloesen(Suche.txt_Benutzersuche, "ButtonCustomClick")
        Suche.Tree_Suchergebnis.SelectedNode = Suche.Tree_Suchergebnis.Nodes(0).Nodes(0)
        Ausloesen(Suche.btn_Gehezu1, "Click")
        Suche.Close()
        Dim Liste As C1FlexGrid = Hauptfenster.Grid_Dateiliste
        Dim Zeilen = Enumerable.Range(0, Liste.Rows.Count)
        Assert.Equal("Lied eins.mp3", CStr(Liste(Zeilen.Single(Function(r) Liste.Rows(r).Selected), 0)))

        CUsettings.DruckenExport.Bereich = 3
        Dim Druck As New frm_DruckExport
        Druck.Show()
        Warten(Function() Not Druck.tmr_Load.Enabled)
        Assert.True(Druck.navBtn_Dateiliste.Checked)
        Assert.Equal(Zeilen.Count(Function(r) Liste.Rows(r).Visible), Druck.Grid1.Rows.Count)
        For r As Integer = 0 To Liste.Rows.Count - 1
            Assert.Equal(Liste(r, 0), Druck.Grid1(r, 0))
        Next
        Druck.Close()
    End Sub

    ''' <summary>The text of an exported file, as the reader of its format gives it.</summary>
    Private Function Lesen(ByVal Datei As String) As String
        Select Case IO.Path.GetExtension(Datei)
            Case ".txt"
                Return File.ReadAllText(Datei)
            Case ".xls", ".xlsx"
                Dim Tabelle As New C1FlexGrid
                Tabelle.LoadExcel(Datei, FileFlags.IncludeFixedCells)
                Return String.Join(vbLf, From r In Enumerable.Range(0, Tabelle.Rows.Count) From c In Enumerable.Range(0, Tabelle.Cols.Count) Select CStr(Tabelle(r, c)))
            Case ".pdf"
                Dim Pdf = org.pdfbox.pdmodel.PDDocument.load(Datei)
                Lesen = New org.pdfbox.util.PDFTextStripper().getText(Pdf)
                Pdf.close()
            Case Else
                Dim Text As New TXTextControl.TextControl
                Text.Load(Datei, TXTextControl.StreamType.WordprocessingML)
                Return Text.Text
        End Select
    End Function

    ''' <summary>
    ''' Puts a disc into the archive as archiving leaves it: a DiskList row and the disc's own database, a copy of
    ''' the empty Disk.dscdb from Tools1.cto, with its files (folder, name, note) and Folder.lst in the cache.
    ''' </summary>
    Private Shared Function Datentraeger(ByVal Bezeichnung As String, ByVal ParamArray Dateien()() As String) As String
        Dim DiskID As String = "{" & Guid.NewGuid.ToString & "}"
        Ausfuehren(oConnConStr, "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, DrAvailableFreeSpace, DrDriveFormat, DrDriveType, DrName, " &
                   "DrTotalFreeSpace, DrTotalSize, DrVolumeLabel, DiskNotiz, OrigDriveLetter, ACAlbum, ACArtist, ACGenre, ACNote, ACYear, DNo1, Dno2, " &
                   "FolderArr, Coverbild, KateID, Filter, Aufbewahrung) VALUES (?, 0, 0, ?, ?, 0, 'ISO9660', 5, 'D:\', 0, 700000000, 'DISK', '', 'D', '', '', '', '', '', '1', 0, '', '', '', '', 'Regal')",
                   DiskID, Now, Bezeichnung)
        WP.Entpacke_AusTools("Disk.dscdb", SessionTemp, False, False)
        File.Move(SessionTemp & "Disk.dscdb", GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb")
        Dim Ordnerliste As New ArrayList From {DiskID & ":\¦¦(D:) " & Bezeichnung & "¦¦"}
        For i As Integer = 0 To Dateien.Length - 1
            Ausfuehren(Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"),
                       "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Groesse, Attr, LastWrite, PicW, PicH, PicRes, SuchIndex, ID3Album, ID3Artist, ID3Genre, " &
                       "ID3Title, ID3Track, ID3Year, ID3Bitrate, ID3Duration, ACTrackNo, ACTitle, ACDuration, Notiz, PrevExist, MInfo) VALUES (?, ?, ?, ?, ?, 1024, 'A', ?, 0, 0, 0, '', '', '', '', '', '', '', 0, '', 0, '', '', ?, 0, 0)",
                       DiskID, i, Dateien(i)(0), Dateien(i)(1), Mid(IO.Path.GetExtension(Dateien(i)(1)), 2), Now, Dateien(i)(2))
            Dim Zeile As String = DiskID & ":" & Dateien(i)(0) & "¦" & DiskID & ":\¦" & Dateien(i)(0).Trim("\"c) & "¦¦"
            If Not Ordnerliste.Contains(Zeile) Then Ordnerliste.Add(Zeile)
        Next
        Directory.CreateDirectory(CacheOrdner & "Media\" & DiskID)
        GBFF.SaveArrayList(CacheOrdner & "Media\" & DiskID & "\Folder.lst", Ordnerliste)
        Return DiskID
    End Function

    ''' <summary>Runs a statement with its values as parameters, through the program's OLE DB layer.</summary>
    Private Shared Sub Ausfuehren(ByVal Verbindung As String, ByVal Sql As String, ByVal ParamArray Werte() As Object)
        Dim Programm As Assembly = GetType(frmMain).Assembly
        Dim Conn As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbConnection"), Verbindung)
        Dim Befehl As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbCommand"), Sql, Conn)
        For Each Wert As Object In Werte
            Befehl.Parameters.AddWithValue("?", Wert)
        Next
        Conn.Open()
        Befehl.ExecuteNonQuery()
        Conn.Close()
    End Sub

    ''' <summary>Answers the next opening of the save dialog (Mono's own) as the user would: types the file name and clicks Save.</summary>
    Private Shared Sub SpeichernAls(ByVal Dialog As FileDialog, ByVal Datei As String)
        Dim Feld = Function(Name As String) GetType(FileDialog).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog)
        Dim Takt As New Timer With {.Interval = 100}
        AddHandler Takt.Tick, Sub()
                                  If Not CType(Feld("form"), Form).Visible Then Return
                                  Takt.Stop()
                                  CType(Feld("fileNameComboBox"), ComboBox).Text = Datei
                                  CType(Feld("openSaveButton"), Button).PerformClick()
                              End Sub
        Takt.Start()
    End Sub

    Private Shared Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(30)
        Do Until Bedingung() Or Now > Ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(Bedingung())
    End Sub

End Class
