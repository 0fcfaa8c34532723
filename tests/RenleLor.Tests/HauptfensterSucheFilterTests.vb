Imports System.Reflection
Imports DevComponents.DotNetBar

''' <summary>
''' The main window's ribbon, quick search, file filters, language, open windows, the dialogs it opens, its timers,
''' workers and closing, on the shown window.
''' </summary>
Public Class HauptfensterSucheFilterTests

    Public Sub New()
        Starten()
        If Feld("LoadComplete") Then Return
        ' A file type as the system's registry holds it, for the own filters.
        Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(".mp3").SetValue("", "mp3file")
        Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("mp3file").SetValue("", "audio/mpeg")
        MainBlended = True
        Hauptfenster.Show()
        Warten(Function() Feld("LoadComplete"))
    End Sub

    ''' <summary>A private field of the main window.</summary>
    Private Shared Property Feld(ByVal Name As String) As Object
        Get
            Return GetType(frmMain).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Hauptfenster)
        End Get
        Set(ByVal Wert As Object)
            GetType(frmMain).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Hauptfenster, Wert)
        End Set
    End Property

    ''' <summary>Lets the window work (timers, threads) until the condition holds, at most 20 seconds.</summary>
    Private Shared Function Warten(ByVal Bedingung As Func(Of Boolean)) As Boolean
        Dim Ende As Date = Now.AddSeconds(20)
        Do Until Bedingung() Or Now > Ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Bedingung()
    End Function

    ''' <summary>Runs a user action; the modal window it opens is answered as given. Returns that window's type and title.</summary>
    Private Shared Function MitDialog(ByVal Aktion As Action, Optional ByVal Antwort As DialogResult = DialogResult.OK) As String
        Dim Gesehen As String = ""
        Dim Uhr As New Timer With {.Interval = 300}
        AddHandler Uhr.Tick, Sub()
                                 Dim F As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(O) O.Modal)
                                 If F IsNot Nothing And Gesehen = "" Then Gesehen = F.GetType.Name & ": " & F.Text : F.DialogResult = Antwort
                             End Sub
        Uhr.Start()
        Aktion()
        Uhr.Dispose()
        Return Gesehen
    End Function

    ''' <summary>A click on an item as the user makes it (an item of an option group is checked first).</summary>
    Private Shared Sub Klick(ByVal Knopf As BaseItem)
        GetType(ButtonItem).GetMethod("PerformClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Knopf, Nothing)
    End Sub

    ''' <summary>A statement with parameters on a database of the program, through its OLE DB stand-in.</summary>
    Private Shared Sub Ausfuehren(ByVal Verbindung As String, ByVal Sql As String, ByVal ParamArray Werte() As Object)
        Dim Typen As Assembly = GetType(frmMain).Assembly
        Dim Conn As Object = Activator.CreateInstance(Typen.GetType("System.Data.OleDb.OleDbConnection"), Verbindung)
        Dim Cmd As Object = Activator.CreateInstance(Typen.GetType("System.Data.OleDb.OleDbCommand"), Sql, Conn)
        For Each W As Object In Werte
            Cmd.Parameters.AddWithValue("?", W)
        Next
        Conn.Open()
        Cmd.ExecuteNonQuery()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' A disc as archiving leaves it, without a category: its DiskList row, its file database with the given files
    ''' ("\folder\name.ext") and its folder list in the cache. Returns its ID.
    ''' </summary>
    Private Shared Function Datentraeger(ByVal Name As String, ByVal ParamArray Dateien() As String) As String
        Dim ID As String = "{" & Guid.NewGuid.ToString.ToUpper & "}"
        Ausfuehren(oConnConStr, "INSERT INTO DiskList VALUES (?, 0, 2, ?, ?, 0, '', 2, '', 0, 0, '', '', '', '', '', '', '', '', '', 0, '', '', '', '', '')", ID, Now, Name)
        WP.Entpacke_AusTools("Disk.dscdb", SessionTemp & ID)
        Dim Datei As String = GlobalSettings.Ordner_Datenbank & ID & ".dscdb"
        File.Move(SessionTemp & ID & "\Disk.dscdb", Datei)
        Dim Ordner As New List(Of String) From {ID & ":\¦¦(X:) " & Name & "¦¦"}
        For i As Integer = 0 To Dateien.Length - 1
            Dim Pfad As String = Dateien(i).Substring(0, Dateien(i).LastIndexOf("\") + 1)
            Ausfuehren(Replace(Files_oConnConStr, "%DB%", Datei), "INSERT INTO DiskFiles (DiskID, Nmmr, Ordner, Dateiname, Extens, Attr, SuchIndex, ID3Album, ID3Artist, ID3Genre, ID3Title, ID3Track, ID3Year, ID3Duration, ACTitle, ACDuration, Notiz) VALUES (?, ?, ?, ?, ?, '', '', '', '', '', '', '', '', '', '', '', '')",
                       ID, i + 1, Pfad, Dateien(i).Substring(Pfad.Length), Dateien(i).Substring(Dateien(i).LastIndexOf(".") + 1))
            Dim Zeile As String = ID & ":" & Pfad.TrimEnd("\"c) & "¦" & ID & ":\¦" & Pfad.Trim("\"c) & "¦16¦"
            If Not Ordner.Contains(Zeile) Then Ordner.Add(Zeile)
        Next
        Directory.CreateDirectory(CacheOrdner & "Media\" & ID)
        File.WriteAllLines(CacheOrdner & "Media\" & ID & "\Folder.lst", Ordner)
        Return ID
    End Function

    ''' <summary>The category "without category" chosen anew, the given disc in it selected and opened.</summary>
    Private Shared Function DatentraegerAufklappen(ByVal ID As String) As DevComponents.AdvTree.Node
        With Hauptfenster
            .Tree_Kategorien.SelectedNode = .Tree_Kategorien.FindNodeByName("ALLE")
            .Tree_Kategorien.SelectedNode = .Tree_Kategorien.FindNodeByName("KEINE")
            Dim Knoten As DevComponents.AdvTree.Node = .Tree_Datentraeger.FindNodeByName(ID)
            .Tree_Datentraeger.SelectedNode = Knoten
            Knoten.Expand()
            ' A folder list asked for while another one loads is loaded again on a timer.
            Warten(Function() Knoten.Nodes.Count > 0 AndAlso Knoten.Nodes(0).Name <> "LADEN" AndAlso Not .tmr_CancelAndLoadTreeNode.Enabled)
            Return Knoten
        End With
    End Function

    Private Shared Sub Suchen(ByVal Text As String)
        Feld("KeinInetHinweisCount") = 2   ' the notice that the revision could not be checked was seen twice
        Hauptfenster.NavBtn_Suchen.Checked = True
        Hauptfenster.txt_Benutzersuche.Text = Text
        Ausloesen(Hauptfenster.txt_Benutzersuche, "ButtonCustomClick")
    End Sub

    Private Shared Function Treffer() As List(Of String)
        Return Hauptfenster.Tree_Suchergebnis.Nodes.Cast(Of DevComponents.AdvTree.Node).SelectMany(Function(K) K.Nodes.Cast(Of DevComponents.AdvTree.Node)).Select(Function(K) K.Text).ToList
    End Function

    <Fact>
    Public Sub RibbonZeigtAlleLeistenNebeneinanderUndWechseltDieSeite()
        With Hauptfenster
            Dim Leisten = .RibbonPanel1.Controls.OfType(Of RibbonBar).Where(Function(L) L.Visible).OrderBy(Function(L) L.Left).ToList
            Assert.True(Leisten.Count >= 7)
            For i As Integer = 1 To Leisten.Count - 1
                Assert.True(Leisten(i).Left >= Leisten(i - 1).Right, Leisten(i).Name & " liegt auf " & Leisten(i - 1).Name)
            Next
            Assert.True(Leisten.Last.Right <= .RibbonPanel1.Width)
            .RibbonTabItem3.Checked = True
            Assert.True(.RibbonPanel3.Visible And Not .RibbonPanel1.Visible)
            Assert.True(.RibbonBar5.Left >= 0 And .RibbonBar7.Left >= .RibbonBar5.Right)
            .RibbonTabItem1.Checked = True
            Assert.True(.RibbonPanel1.Visible)
        End With
    End Sub

    <Fact>
    Public Sub SchnellsucheFindetDatentraegerUndDatei()
        Dim ID As String = Datentraeger("Urlaubsfotos", "\Bilder\strand.jpg")
        Suchen("strand")
        Assert.Contains(Treffer(), Function(T) T.Contains("strand.jpg"))
        Assert.Equal(ID, Hauptfenster.Tree_Suchergebnis.Nodes(0).Name)
        Assert.True(Hauptfenster.txt_Benutzersuche.Visible)
    End Sub

    <Fact>
    Public Sub SchnellsucheFindetDateiInDokumentvorschau()
        Dim ID As String = Datentraeger("Verkehr", "\Texte\weg.txt")
        Ausfuehren(Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & ID & ".dscdb"), "UPDATE DiskFiles SET SuchIndex=?", "Am Zebrastreifen warten")
        Hauptfenster.chk_Suchen_Dokumentvorschauen.Checked = True
        Suchen("Zebrastreifen")
        Assert.Contains(Treffer(), Function(T) T.Contains("weg.txt"))
    End Sub

    <Fact>
    Public Sub SuchoptionenGeltenUndWerdenGespeichert()
        Datentraeger("Reise", "\Bilder\reise.jpg")
        With Hauptfenster
            .chk_Suchen_NurSpalten.Checked = True
            Assert.True(.Panel_SuchenSpalten.Visible)
            .chk_Suchen_Spalte_DateienOrdner.Checked = False
            Suchen("reise")
            Assert.DoesNotContain(Treffer(), Function(T) T.Contains("reise.jpg"))
            Assert.Contains(Treffer(), Function(T) T.Contains("Reise"))
            Assert.True(CUsettings.Suchen.NichtAlleSpalten And Not CUsettings.Suchen.Spalte_DateienOrdner)
            .chk_Suchen_Spalte_DateienOrdner.Checked = True
            .chk_Suchen_Alles.Checked = True
        End With
    End Sub

    <Fact>
    Public Sub SucheLeeren()
        Datentraeger("Leeren", "\a\leeren.txt")
        Suchen("leeren")
        Assert.NotEmpty(Treffer())
        Ausloesen(Hauptfenster.txt_Benutzersuche, "ButtonCustom2Click")
        Assert.Equal("", Hauptfenster.txt_Benutzersuche.Text)
        Assert.Equal(0, Hauptfenster.Tree_Suchergebnis.Nodes.Count)
    End Sub

    <Fact>
    Public Sub TrefferZeigtDenDatentraeger()
        Dim ID As String = Datentraeger("Gehezu-Scheibe", "\x\y.txt")
        Suchen("gehezu")
        With Hauptfenster
            .Tree_Kategorien.SelectedNode = .Tree_Kategorien.FindNodeByName("ALLE")
            .Tree_Suchergebnis.SelectedNode = .Tree_Suchergebnis.Nodes(0).Nodes(0)
            Klick(.btn_Gehezu2)
            Assert.Equal("KEINE", .Tree_Kategorien.SelectedNode.Name)
            Assert.Equal(ID, .Tree_Datentraeger.SelectedNode.Name)
        End With
    End Sub

    <Fact>
    Public Sub TrefferOeffnetDieDateiMitWarnung()
        Dim Quelle As String = Ordner & "Quelle\"
        Directory.CreateDirectory(Quelle)
        File.WriteAllText(Quelle & "setup.exe", "")
        Datentraeger("Programme", Replace(Quelle, "/", "\") & "setup.exe")
        Suchen("setup")
        With Hauptfenster
            .Tree_Suchergebnis.SelectedNode = .Tree_Suchergebnis.Nodes(0).Nodes(0)
            Assert.StartsWith("frm_WarnungGefaehrliche_Datei", MitDialog(Sub() Klick(.btn_OpenFile), DialogResult.No))
        End With
    End Sub

    <Fact>
    Public Sub DateifilterBlendetOrdnerOhneDieseDateitypenAus()
        Dim ID As String = Datentraeger("Gemischt", "\Musik\lied.mp3", "\Bilder\foto.jpg")
        With Hauptfenster
            .NavBtn_Filter.Checked = True
            Dim Knoten = DatentraegerAufklappen(ID)
            .Lvw_DateiFilter.Items.Cast(Of ListViewItem).Single(Function(E) CStr(E.Tag).Contains("mp3")).Checked = True
            Klick(.btn_DateiFilterAnAus)
            Assert.True(.btn_DateiFilterAnAus.Checked, "an")
            Assert.True(.RibbonBar_Filter.Visible, "leiste")
            Assert.True(.Tree_Datentraeger.FindNodeByName(ID & "Musik").Visible)
            Assert.False(.Tree_Datentraeger.FindNodeByName(ID & "Bilder").Visible)
            Klick(.btn_DateiFilterAnAus)
            Assert.False(.btn_DateiFilterAnAus.Checked Or .RibbonBar_Filter.Visible)
        End With
    End Sub

    <Fact>
    Public Sub GeaenderteFiltergruppenWerdenNeuAngewandt()
        Dim ID As String = Datentraeger("Neu angewandt", "\Musik\lied.mp3", "\Bilder\foto.jpg")
        With Hauptfenster
            .NavBtn_Filter.Checked = True
            DatentraegerAufklappen(ID)
            For Each E As ListViewItem In .Lvw_DateiFilter.Items
                E.Checked = CStr(E.Tag).Contains("mp3")
            Next
            Klick(.btn_DateiFilterAnAus)
            .Lvw_DateiFilter.Items.Cast(Of ListViewItem).Single(Function(E) CStr(E.Tag).Contains("jpg")).Checked = True
            Assert.True(.btn_RefreshFilter.Visible, "neu anwenden")
            .btn_RefreshFilter.PerformClick()
            Assert.True(.Tree_Datentraeger.FindNodeByName(ID & "Bilder").Visible)
            Klick(.btn_DateiFilterAnAus)
        End With
    End Sub

    <Fact>
    Public Sub EigenerFilterNeuBearbeitenLoeschen()
        With Hauptfenster
            .NavBtn_Filter.Checked = True
            Klick(.btn_FilterNeu)
            Assert.True(.Panel_FilterBearbeiten.Visible)
            .txt_Filtername.Text = "Klang"
            .Lvw_VerfuegbareExtensions.Items("mp3").Checked = True
            .btn_FilterEditOK.PerformClick()
            Assert.Contains(CUsettings.EigeneFilter.Cast(Of String), Function(F) F.EndsWith("¦Klang¦mp3"))
            Assert.Contains("*.mp3", .Lvw_DateiFilter.SelectedItems(0).ToolTipText)

            Klick(.btn_FilterEdit)
            .txt_Filtername.Text = "Klang2"
            .btn_FilterEditOK.PerformClick()
            Assert.Contains(CUsettings.EigeneFilter.Cast(Of String), Function(F) F.EndsWith("¦Klang2¦mp3"))

            Assert.StartsWith("Form", MitDialog(Sub() Klick(.btn_FilterLoeschen), DialogResult.Yes))
            Assert.DoesNotContain(CUsettings.EigeneFilter.Cast(Of String), Function(F) F.Contains("Klang"))
            Assert.False(.Lvw_DateiFilter.Items.Cast(Of ListViewItem).Any(Function(E) E.Text.StartsWith("Klang")))
        End With
    End Sub

    <Fact>
    Public Sub SpracheWechseltZuEnglischUndZurueck()
        With Hauptfenster
            Klick(.btn_Sprache_Englisch2)
            Assert.Equal("en", CUsettings.Language)
            Assert.Equal("&General", .RibbonTabItem1.Text)
            Assert.Equal("en", GBReg.ReadString(HKey.HKCU, RegCu, "StartupLanguage", ""))
            Assert.True(.btn_Sprache_Englisch.Checked And Not .btn_Sprache_Deutsch.Checked)
            Klick(.btn_Sprache_Deutsch)
            Assert.Equal("&Allgemein", .RibbonTabItem1.Text)
            Assert.True(.btn_Sprache_Deutsch2.Checked And Not .btn_Sprache_Englisch2.Checked)
        End With
    End Sub

    <Fact>
    Public Sub DateifilterWirktAuchNachDemSprachwechsel()
        Dim ID As String = Datentraeger("Sprachwechsel", "\Musik\lied.mp3")
        With Hauptfenster
            .NavBtn_Filter.Checked = True
            Klick(.btn_Sprache_Englisch)
            DatentraegerAufklappen(ID)
            .Lvw_DateiFilter.Items.Cast(Of ListViewItem).Single(Function(E) CStr(E.Tag).Contains("mp3")).Checked = True
            Klick(.btn_DateiFilterAnAus)
            Assert.True(.Tree_Datentraeger.FindNodeByName(ID & "Musik").Visible)
            Klick(.btn_DateiFilterAnAus)
            Klick(.btn_Sprache_Deutsch)
        End With
    End Sub

    <Fact>
    Public Sub OffenesFensterWirdUeberDieListeGezeigt()
        Using Anderes As New Form With {.Name = "Zweites", .BackColor = Color.Red, .Size = New Size(200, 150)}
            Anderes.Show()
            Dim Gemalt As Date = Now.AddMilliseconds(500)
            Warten(Function() Now > Gemalt)
            Dim Eintrag As New ButtonItem With {.Tag = Anderes.Name, .Text = "Zweites"}
            AddHandler Eintrag.Click, AddressOf Hauptfenster.OpenFormClick
            Hauptfenster.btn_OpenForms.SubItems.Add(Eintrag)
            Assert.True(Hauptfenster.btn_OpenForms.Visible)
            Ausloesen(Hauptfenster.btn_OpenForms, "PopupOpen", New PopupOpenEventArgs)
            Assert.Equal(Color.Red.ToArgb, CType(Eintrag.Image, Bitmap).GetPixel(34, 34).ToArgb)   ' the window's picture
            Anderes.WindowState = FormWindowState.Minimized
            Klick(Eintrag)
            Assert.Equal(FormWindowState.Normal, Anderes.WindowState)
            Hauptfenster.btn_OpenForms.SubItems.Remove(Eintrag)
            Assert.False(Hauptfenster.btn_OpenForms.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub UeberOeffnetSich()
        Assert.StartsWith("frm_About", MitDialog(Sub() Klick(Hauptfenster.btn_About)))
    End Sub

    <Fact>
    Public Sub EinstellungenOeffnenSich()
        Assert.StartsWith("frm_Einstellungen", MitDialog(Sub() Klick(Hauptfenster.btn_Optionen), DialogResult.Cancel))
        Assert.True(Hauptfenster.Visible)
    End Sub

    <Fact>
    Public Sub UpdatesucheFragtDenDienst()
        Assert.Equal("Form: LiveUpdate", MitDialog(Sub() Klick(Hauptfenster.btn_Updateservice)))
    End Sub

    <Fact>
    Public Sub AutomatischeUpdatesucheMeldetNeueVersionNurWennErlaubt()
        Dim Uhr As Timer = Hauptfenster.tmr_UpdateService
        Dim Tick As Action = Sub() GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Uhr, {EventArgs.Empty})
        Dim Installiert As String = Product.Version
        Product.Version = "0.9.0.0"
        GlobalSettings.DisableAutoupdateSearch = True
        Uhr.Enabled = True
        Assert.Equal("", MitDialog(Tick))
        Assert.False(Uhr.Enabled)
        GlobalSettings.DisableAutoupdateSearch = False
        Assert.StartsWith("Form: LiveUpdate", MitDialog(Tick))
        Product.Version = Installiert
    End Sub

    <Fact>
    Public Sub TooltippsLassenSichAbschalten()
        Dim Argumente = CType(Activator.CreateInstance(GetType(SuperTooltipEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {Hauptfenster.btn_Archivieren, Nothing}, Nothing), SuperTooltipEventArgs)
        CUsettings.ToolTipps.DisabledAll = True
        Ausloesen(Hauptfenster.SuperTooltip1, "BeforeTooltipDisplay", Argumente)
        CUsettings.ToolTipps.DisabledAll = False
        Assert.True(Argumente.Cancel)
    End Sub

    <Fact>
    Public Sub HintergrundarbeitenZeigenIhreErgebnisse()
        Datentraeger("Zaehlen", "\a\bild.png")
        With Hauptfenster
            Klick(.btn_RefreshAll)
            Assert.True(Warten(Function() .Tree_Kategorien.FindNodeByName("ALLE").Cells(1).Text.StartsWith("(")), "Anzahl")
            Assert.True(Warten(Function() .lbl_DBInfo.Visible And .lbl_DBInfo.Text <> ""), "DB-Info")
            WP.RenewImageListKeys()   ' as after archiving
            JetztSysIconsPreload = True
            Assert.True(Warten(Function() .ImageList16.Images.ContainsKey("png")), "Symbol")
        End With
    End Sub

    <Fact>
    Public Sub VorschauLaesstSichAnordnenUndSchliessen()
        DatentraegerAufklappen(Datentraeger("Vorschau", "\a\b.txt"))
        With Hauptfenster
            Assert.True(Warten(Function() .btn_Nebeneinander.Enabled))
            Klick(.btn_Nebeneinander)
            Assert.Equal(DockStyle.Left, .Panel_DateienOrdner.Dock)
            Assert.Equal(1, CUsettings.FMain.VorschauPos)
            Klick(.btn_Untereinander)
            Assert.Equal(DockStyle.Top, .Panel_DateienOrdner.Dock)
            Assert.False(.btn_Nebeneinander.Checked)
            .btn_VorschauSchliessen.PerformClick()
            Assert.True(.btn_KeineVorschau.Checked And Not .Panel_Vorschau.Visible)
            Assert.Equal(2, CUsettings.FMain.VorschauPos)
        End With
    End Sub

    <Fact>
    Public Sub NavigationWechseltDieAnsicht()
        With Hauptfenster
            .NavBtn_Filter.Checked = True
            Assert.True(.NavigationPanePanel2.Visible And Not .RibbonBar_Kategorien.Visible)
            Assert.Equal(1, CUsettings.FMain.NavBarArea)
            .NavBtn_Kategorien.Checked = True
            Assert.True(.RibbonBar_Kategorien.Visible)
            Assert.Equal(0, CUsettings.FMain.NavBarArea)
        End With
    End Sub

    <Fact>
    Public Sub SchliessenHaeltArbeitenAnUndSichertFensterUndRibbon()
        With Hauptfenster
            .RibbonControlMain.Expanded = False
            .Bounds = New Rectangle(20, 30, 1000, 700)
            Dim Schliessen As New FormClosingEventArgs(CloseReason.UserClosing, True)  ' cancelled: the other tests go on with the window
            GetType(Form).GetMethod("OnFormClosing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Hauptfenster, {Schliessen})
            Assert.True(isShuttingDown And CancelAllThreads And Not .tmr_ThreadUeberwachung.Enabled)
            Assert.True(WP.Load_CU_Settings().FMain.RibbonCollapsed)
            Assert.Equal(New Rectangle(20, 30, 1000, 700), WP.Load_CU_Settings().FMain.Bounds)
            isShuttingDown = False
            .RibbonControlMain.Expanded = True
            GetType(frmMain).GetMethod("StartTheThreads", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Hauptfenster, Nothing)
            .tmr_ThreadUeberwachung.Enabled = True
            .tmr_RAMwatch.Enabled = True
        End With
    End Sub

End Class
