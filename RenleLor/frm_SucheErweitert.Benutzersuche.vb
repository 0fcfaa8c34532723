' Runs the extended user search of frm_SucheErweitert and fills Tree_Suchergebnis with one node
' per disk, each holding child nodes for the hits on that disk. Benutzersuche first stores the
' current options and reads every disk ID from the DiskList table of the main database. It then
' queries that table for disk-level matches in label, note, album, artist, number and storage
' place. Next it visits each disk's own .dscdb database in turn, checking a cached folder list,
' then the file rows, then the folder notes, and adds folder, file, track and note nodes under the
' matching disk node. The button btn_SucheAbbrechen doubles as the cancel flag: the loops stop
' once it is disabled, and DoEvents calls let that click be processed.
Imports System.Data.OleDb
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form


#Region "Funktionen zur Suche"

#Region "Suche nach Benutzersuche"

    ''' <summary>
    ''' Runs on the UI thread from start to end, so responsiveness and cancelling depend entirely on
    ''' the My.Application.DoEvents calls spread through it. The outer Try has no Catch. A database
    ''' or file error therefore skips the rest of the search, the Finally block still restores the
    ''' form, and the exception then reaches the caller. SucheBisherTrefferAnzahl counts child nodes
    ''' (matched disk columns, folders, files, tracks and notes), not disks.
    ''' </summary>
    Private Sub Benutzersuche()

        Allow_TTModify = True
        ' Closing through the control box is blocked for the whole search and the cancel info
        ' panel from an earlier run is hidden. The wait cursor marks the busy state, and the
        ' Finally block undoes all three.
        lbl_Info.Text = "" : ControlBox = False
        Cursor = Cursors.WaitCursor : Panel_AbbruchInfo.Visible = False
        ' KeyPreview is on only while searching, and CancelButton is cleared so Escape no longer
        ' triggers btn_Abbrechen. The Finally block turns KeyPreview off again and reassigns
        ' btn_Abbrechen as CancelButton.
        KeyPreview = True
        CancelButton = Nothing

        'UI für Suche deaktivieren
        ExpandablePanel_Suchoptionen.Enabled = False : btn_Abbrechen.Enabled = False
        ControlBox = False
        ' Lets the disabled controls and the wait cursor repaint before the long synchronous work
        ' begins.
        My.Application.DoEvents()
        Try

            'Suchbegriff in der Autoschlagwortliste speichern!
            WP_Module1.WP.CheckAddAutoComplete(txt_Benutzersuche)

            Dim SucheBisherTrefferAnzahl As Double = 0 'Anzahl der bisher gefundenen Treffer

            With Tree_Suchergebnis
                ' Clearing the nodes discards the results of the previous search. The tree then
                ' stays in update mode and hidden until the Finally block calls EndUpdate and
                ' shows it, so the nodes added in between are not repainted one at a time.
                .BeginUpdate() : .Nodes.Clear()

                'Labelstyles für Suchergebnisse erstellen
                Dim LS_Box_Up As New ElementStyle
                ' The three ElementStyles built here take the font of frmMain.Tree_Kategorien and
                ' differ only in alignment and in regular, bold or italic style.
                With LS_Box_Up
                    .TextAlignment = eStyleTextAlignment.Near ' Alignment property
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New Font(frmMain.Tree_Kategorien.Font, FontStyle.Regular)

                    .WordWrap = False
                End With
                Dim LS_Diskname As New ElementStyle
                With LS_Diskname
                    .TextAlignment = eStyleTextAlignment.Near ' Alignment property
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New Font(frmMain.Tree_Kategorien.Font, FontStyle.Bold)

                    .WordWrap = False
                End With
                Dim LS_Normal As New ElementStyle
                With LS_Normal
                    .TextAlignment = eStyleTextAlignment.Far ' Alignment property
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New Font(frmMain.Tree_Kategorien.Font, FontStyle.Italic)

                    .WordWrap = False
                End With
                ' EndUpdate and Refresh paint the now empty tree once. BeginUpdate and hiding it
                ' then open the batch of insertions that lasts until the Finally block.
                .EndUpdate() : .Refresh()
                .BeginUpdate() : .Visible = False
            End With
            ' Enabling btn_SucheAbbrechen arms the cancel flag: every loop below checks its
            ' Enabled state and stops once it is False.
            btn_SucheAbbrechen.Enabled = True
            lbl_Suchinfo.Text = LangTxt(1415) 'Informationen zu den vorhandenen Disketten werden geladen...

            ' After SuchProgBack runs, the image at SessionTemp & SPBack is loaded as the progress
            ' picture. That file is deleted again in the Finally block.
            Panel_SucheLaeuft.Visible = True : SuchProgBack() : pic_Progress_Suche.Load(GB_Helper.SessionTemp & SPBack)
            ' The progress picture fills the space of the search text box, which stays hidden
            ' until the Finally block.
            txt_Benutzersuche.Visible = False : pic_Progress_Suche.Dock = DockStyle.Fill : pic_Progress_Suche.Visible = True
            My.Application.DoEvents()

            'Suchoptionen speichern!
            WP_Module1.CUsettings.Suchen.NichtAlleSpalten = chk_Suchen_NurSpalten.Checked
            ' The negated entries are stored inverted relative to their checkboxes, so a ticked
            ' preview box saves NichtDokVorschauen as False. The same applies to whole-word mode
            ' and to the collapsed state of the options panel.
            WP_Module1.CUsettings.Suchen.NichtDokVorschauen = Not (chk_Suchen_Dokumentvorschauen.Checked)
            WP_Module1.CUsettings.Suchen.NichtGanzesWort = Not (chk_Suchen_GanzesWort.Checked)

            WP_Module1.CUsettings.Suchen.Spalte_Album = chk_Suchen_Spalte_Album.Checked
            WP_Module1.CUsettings.Suchen.Spalte_AufbewOrt = chk_Suchen_Spalte_AufbewOrt.Checked
            WP_Module1.CUsettings.Suchen.Spalte_Bezeichnung = chk_Suchen_Spalte_Bez.Checked
            WP_Module1.CUsettings.Suchen.Spalte_DateienOrdner = chk_Suchen_Spalte_DateienOrdner.Checked
            WP_Module1.CUsettings.Suchen.Spalte_Interpret = chk_Suchen_Spalte_Interpret.Checked
            WP_Module1.CUsettings.Suchen.Spalte_Notiz = chk_Suchen_Spalte_Notiz.Checked
            WP_Module1.CUsettings.Suchen.Spalte_Nummer = chk_Suchen_Spalte_Nummer.Checked
            WP_Module1.CUsettings.Suchen.Spalte_OrdnerNotiz = chk_Suchen_Spalte_Notizen.Checked
            WP_Module1.CUsettings.Suchen.Spalte_Titel = chk_Suchen_Spalte_Titel.Checked
            WP_Module1.CUsettings.Suchen.Spalte_ID3Tags = chk_Suchen_Spalte_ID3Tag.Checked
            WP_Module1.CUsettings.Suchen.SuchoptCollapsed = Not (ExpandablePanel_Suchoptionen.Expanded)
            ' Persists the options just copied into CUsettings. This happens before any database
            ' access, so the options are kept even if the search later throws.
            WP_Module1.WP.Save_CU_Settings("")

            Dim DiskIDs As New ArrayList 'Liste aller Disketten IDs
            Dim DiskIDArrayList As New ArrayList 'Liste der Disketten IDs, die schon in der Trefferliste sind
            'Liste öffnen und alle DiskIDs suchen und speichern
            Dim oConn_DiskIDList As New OleDbConnection(oConnConStr)
            ' One connection to the main database (oConnConStr) and one command serve both the
            ' disk ID list and the disk-level hit query. The connection is closed only after the
            ' disk-level results have been processed.
            Dim oCmd_DiskIDList As New OleDbCommand
            oCmd_DiskIDList.Connection = oConn_DiskIDList

            Dim oRead_DiskIDList As OleDbDataReader = Nothing
            Dim DiskIDEintrag As String
            Dim DiskIDX As Integer

            ' DISTINCT yields each disk ID once. The resulting list fixes which per-disk databases
            ' are visited and the progress scale of the main loop.
            oCmd_DiskIDList.CommandText = "SELECT DISTINCT DiskID FROM DiskList" 'Recordlist
            oConn_DiskIDList.Open()

            oRead_DiskIDList = oCmd_DiskIDList.ExecuteReader()
            While oRead_DiskIDList.Read()
                ' GetString expects a text column. Empty IDs are skipped so no database path is
                ' ever built from an empty name.
                DiskIDEintrag = oRead_DiskIDList.GetString(0)

                If Not (DiskIDEintrag = "") Then
                    DiskIDs.Add(DiskIDEintrag)
                End If
            End While
            ' The reader is closed here because the same command and connection execute the
            ' disk-level query next.
            oRead_DiskIDList.Close()
            ' Progress 1 marks the end of the disk list phase. The disk-level query ends at 10,
            ' and the per-disk loop covers 10 to 100.
            SuchProgress(1)

            'Suchwörter importieren
            Dim M_Suchwoerter() As String : ReDim M_Suchwoerter(-1)
            ' Builds the term list M_Suchwoerter_A that SuchWortIstIn checks each field against.
            ' In whole-word mode the full input is one term; otherwise it is split on single
            ' spaces. Example: "  Foo  bar" splits into "", "", "Foo", "", "bar", and the loop
            ' below keeps only "foo" and "bar". An empty input leaves M_Suchwoerter_A empty.
            If chk_Suchen_GanzesWort.Checked = True Then
                'ganzes Wort, bzw ganzer Suchbegriff ist ein Wort
                ReDim M_Suchwoerter(0)
                M_Suchwoerter(0) = Trim(LCase(txt_Benutzersuche.Text))
            Else
                'Suchfolge enthält mehrere Wörter =splitten!
                M_Suchwoerter = Split(txt_Benutzersuche.Text, " ")
            End If
            ' Every term is trimmed and lower-cased again and empty entries are dropped, so both
            ' branches above feed the same normalised list.
            Dim M_Suchwoerter_A As New ArrayList
            For x = 0 To UBound(M_Suchwoerter)
                Dim z As String = Trim(LCase(M_Suchwoerter(x)))

                If Not (z = "") Then
                    M_Suchwoerter_A.Add(z)
                End If
            Next x

            '--------------------------------------
            'Datenbanksuche nach Disknamen
            '--------------------------------------
            Dim DisknameSuchString As String = ""
            'Suchstring zusammenstellen (Abfrage nach allen Spalten)
            If chk_Suchen_Alles.Checked = True Then 'Mehrere Spalten durchsuchen
                ' In all-columns mode the DiskList SQL comes from GBDB.ParseToSQLstring over six
                ' fixed columns and the raw input text, not from M_Suchwoerter_A. The whole-word
                ' flag is passed on. The reader below reads DiskID, DrIcon and the six text
                ' columns by name, so the query has to return them.
                DisknameSuchString = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "DiskList", "DiskBezeichnung, DiskNotiz, ACAlbum, ACArtist, DNo1, Aufbewahrung", chk_Suchen_GanzesWort.Checked, "*", True)
            Else  'Nur ausgewählte Spalten durchsuchen
                ' Builds a comma-separated column list from the ticked disk-level boxes. Example:
                ' label and album ticked give "DiskBezeichnung, ACAlbum, ", which Trim turns into
                ' "DiskBezeichnung, ACAlbum," before the last comma is cut. With no box ticked the
                ' list stays empty and no disk-level query runs.
                Dim SpaltenString As String = ""

                If chk_Suchen_Spalte_Bez.Checked = True Then SpaltenString &= "DiskBezeichnung, "
                If chk_Suchen_Spalte_Notiz.Checked = True Then SpaltenString &= "DiskNotiz, "
                If chk_Suchen_Spalte_AufbewOrt.Checked = True Then SpaltenString &= "Aufbewahrung, "
                If chk_Suchen_Spalte_Nummer.Checked = True Then SpaltenString &= "DNo1, "
                If chk_Suchen_Spalte_Album.Checked = True Then SpaltenString &= "ACAlbum, "
                If chk_Suchen_Spalte_Interpret.Checked = True Then SpaltenString &= "ACArtist, "
                SpaltenString = Trim(SpaltenString)
                If Strings.Right(SpaltenString, 1) = "," Then SpaltenString = Trim(Strings.Left(SpaltenString, Len(SpaltenString) - 1))

                If Not (SpaltenString = "") Then DisknameSuchString = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "DiskList", SpaltenString, chk_Suchen_GanzesWort.Checked, "*", True)
            End If

            ' An empty query string means there is nothing to search at disk level. The per-disk
            ' phase below still runs.
            If Not (DisknameSuchString = "") Then
                oCmd_DiskIDList.CommandText = DisknameSuchString 'Recordlist
                oRead_DiskIDList = oCmd_DiskIDList.ExecuteReader()
                While oRead_DiskIDList.Read()
                    Dim Treffer_DiskID As String
                    ' Reading by column name through GetOrdinal keeps the code independent of the
                    ' column order of the generated query.
                    Treffer_DiskID = oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("DiskID"))

                    ' DiskIDArrayList records each disk ID whose node has been handled, so a disk
                    ' returned by several rows is processed once. The later stages consult the
                    ' same list before calling SuchenCreateDiskNode.
                    If DiskIDArrayList.Contains(Treffer_DiskID) = False Then 'DiskID ist noch nicht in der Liste
                        DiskIDArrayList.Add(Treffer_DiskID)

                        ' Blank_16 is only the starting value; the Select below assigns an icon in
                        ' every case, and Case Else covers any DrIcon value other than 0 to 5.
                        Dim Treffer_DiskIcon As Image = My.Resources.Blank_16
                        'Disk-Icon importieren
                        Select Case oRead_DiskIDList.GetValue(oRead_DiskIDList.GetOrdinal("DrIcon"))
                            Case 0 'CDRomType.DRIVE_CDROM
                                Treffer_DiskIcon = My.Resources.DR_CDRom_16
                            Case 1 'CDRomType.DRIVE_AudioCD
                                Treffer_DiskIcon = My.Resources.DR_AudioCD_16
                            Case 2 'CDRomType.DRIVE_Fixed
                                Treffer_DiskIcon = My.Resources.DR_Fixed_16
                            Case 3 'CDRomType.DRIVE_Fixed_C
                                Treffer_DiskIcon = My.Resources.DR_Fixed_C_16
                            Case 4 'CDRomType.DRIVE_Network
                                Treffer_DiskIcon = My.Resources.DR_Network_16
                            Case 5 'CDRomType.DRIVE_RAMDisk
                                Treffer_DiskIcon = My.Resources.DR_Removeable_16
                            Case Else 'CDRomType.DRIVE_Unknown
                                Treffer_DiskIcon = My.Resources.DR_Other_16
                        End Select
                        ' A per-disk icon file in the media cache overrides the type icon. If it
                        ' is not cached yet, WP.Entpacke_AusExtended is called with mode 2. The
                        ' existence check is then repeated, because the call may leave no file
                        ' behind.
                        If Not (System.IO.File.Exists(CacheOrdner & "Media\" & Treffer_DiskID & "\Driveicon_16.png") = True) Then 'Check auf existenz des Cache. Wenn nicht vorhanden, extract
                            'noch nicht im Cache -> extrahieren!
                            WP.Entpacke_AusExtended(Treffer_DiskID, "Driveicon_16.png", 2) '2= Cacheinhalt
                        End If
                        If System.IO.File.Exists(CacheOrdner & "Media\" & Treffer_DiskID & "\Driveicon_16.png") = True Then 'Custom Disk-Icon gefunden!
                            ' The image is cloned before the temporary PictureBox is disposed, so
                            ' the node keeps its own copy.
                            Dim DTIpic As New PictureBox : DTIpic.Load(CacheOrdner & "Media\" & Treffer_DiskID & "\Driveicon_16.png")
                            Treffer_DiskIcon = DTIpic.Image.Clone
                            DTIpic.Dispose()
                        End If

                        ' Restore_Sonderzeichen is applied to every text column before display and
                        ' before matching, so the terms are compared against the restored text.
                        Dim Treffer_DiskBez As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("DiskBezeichnung")))
                        Dim Treffer_DiskNotiz As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("DiskNotiz")))
                        Dim Treffer_DiskAcAlbum As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("ACAlbum")))
                        Dim Treffer_DiskAcArtist As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("ACArtist")))
                        Dim Treffer_DiskNo1 As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("DNo1")))
                        Dim Treffer_DiskAufbew As String = Restore_Sonderzeichen(oRead_DiskIDList.GetString(oRead_DiskIDList.GetOrdinal("Aufbewahrung")))
                        ' The disk node's Name holds the disk ID. Later stages find a disk's node
                        ' by comparing top-level Names, and every child node carries the same ID
                        ' in its Name.
                        Dim DiskNode As New Node
                        With DiskNode
                            .Name = Treffer_DiskID : .Text = "<b>" & Treffer_DiskBez & "</b>" : .Image = Treffer_DiskIcon
                            CreateSuperTooltipp(DiskNode, .Text, False, True)
                            .ContextMenu = Kontext_Anderer
                        End With
                        'Unternodes für die Treffer erstellen und hinzufügen:
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Bez.Checked = True Then 'Spalte Diskbezeichnung prüfen
                            If SuchWortIstIn(Treffer_DiskBez, M_Suchwoerter_A) = True Then 'Suchwort ist in Diskbezeichnung enthalten!
                                Dim DiskBezNode As New Node
                                With DiskBezNode
                                    .Name = Treffer_DiskID : .Image = My.Resources.Bezeichnung_16
                                    .Text = LangTxt(1416) & " <i>" & Treffer_DiskBez & "</i>"
                                    CreateSuperTooltipp(DiskBezNode, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskBezNode) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Notiz.Checked = True Then 'Spalte Disknotiz prüfen
                            If SuchWortIstIn(Treffer_DiskNotiz, M_Suchwoerter_A) = True Then 'Suchwort ist in Disknotiz enthalten!
                                Dim DiskNotizNode As New Node
                                With DiskNotizNode
                                    .Name = Treffer_DiskID : .Image = My.Resources.Notiz2_16
                                    .Text = LangTxt(1417) & " <i>" & Treffer_DiskNotiz & "</i>"
                                    CreateSuperTooltipp(DiskNotizNode, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskNotizNode) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Album.Checked = True Then 'Spalte Album prüfen
                            If SuchWortIstIn(Treffer_DiskAcAlbum, M_Suchwoerter_A) = True Then 'Suchwort ist in Album enthalten!
                                Dim DiskAlbumNode As New Node
                                With DiskAlbumNode
                                    .Name = Treffer_DiskID : .Image = My.Resources.DR_AudioCD_16
                                    .Text = LangTxt(1418) & " <i>" & Treffer_DiskAcAlbum & "</i>"
                                    CreateSuperTooltipp(DiskAlbumNode, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskAlbumNode) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Interpret.Checked = True Then 'Spalte Interpret prüfen
                            If SuchWortIstIn(Treffer_DiskAcArtist, M_Suchwoerter_A) = True Then 'Suchwort ist in Interpret enthalten!
                                Dim DiskInterpretNode As New Node
                                With DiskInterpretNode
                                    .Name = Treffer_DiskID : .Image = My.Resources.Artist_16
                                    .Text = LangTxt(1419) & " <i>" & Treffer_DiskAcArtist & "</i>"
                                    CreateSuperTooltipp(DiskInterpretNode, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskInterpretNode) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Nummer.Checked = True Then 'Spalte Nummer prüfen
                            If SuchWortIstIn(Treffer_DiskNo1, M_Suchwoerter_A) = True Then 'Suchwort ist in Nummer enthalten!
                                Dim DiskNR1Node As New Node
                                With DiskNR1Node
                                    .Name = Treffer_DiskID : .Image = My.Resources.DNo_16
                                    .Text = LangTxt(1420) & " <i>" & Treffer_DiskNo1 & "</i>"
                                    CreateSuperTooltipp(DiskNR1Node, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskNR1Node) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_AufbewOrt.Checked = True Then 'Spalte Aufbewahrungsort prüfen
                            If SuchWortIstIn(Treffer_DiskAufbew, M_Suchwoerter_A) = True Then 'Suchwort ist in Aufbewahrungsort enthalten!
                                Dim DiskAufbNode As New Node
                                With DiskAufbNode
                                    .Name = Treffer_DiskID : .Image = My.Resources.Aufbewahrungsort_16
                                    .Text = LangTxt(1421) & " <i>" & Treffer_DiskAufbew & "</i>"
                                    CreateSuperTooltipp(DiskAufbNode, .Text, False, True)
                                    .ContextMenu = Kontext_Anderer
                                End With
                                DiskNode.Nodes.Add(DiskAufbNode) : SucheBisherTrefferAnzahl += 1
                            End If
                        End If
                        'Disknode zur Treeview hinzufügen, wenn es überhaupt Sub-Nodes gibt!!!
                        If DiskNode.Nodes.Count <> 0 Then DiskNode.Expanded = True : Tree_Suchergebnis.Nodes.Add(DiskNode)
                    End If
                End While
            End If
            'Oleconn Diskliste schließen
            oConn_DiskIDList.Close() : oConn_DiskIDList.Dispose()

            ' Progress 10 closes the disk-level phase. The count is shown with group separators,
            ' so 1234 appears as "1,234" in an English culture.
            SuchProgress(10) : lbl_Suchinfo.Text = LangTxt(1422) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1423) 'Suche abgeschlossen!<br/>Ergebnisse gefunden: 
            My.Application.DoEvents()

            'Suchstring vorbereiten
            Dim SearchstringD As String = ""
            Dim SearchstringDO As String = "" 'Suchstring für Ordnernotizen-Suche

            Dim SearchstringD_Preview As String = ""
            ' With document previews enabled, SuchIndex is appended to the file column list.
            ' ParseToSQLstring then receives it, and the row loop reads it.
            If chk_Suchen_Dokumentvorschauen.Checked = True Then SearchstringD_Preview = ", SuchIndex" 'Suchindex in Suchabfrage einführen
            If chk_Suchen_Alles.Checked = True Then 'Mehrere Spalten durchsuchen
                ' In all-columns mode the file query covers folder, file name, three ID3 fields,
                ' track title and note, and a second query searches the OrdnerNotizen table. Both
                ' strings are built once and run against every disk database.
                SearchstringD = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "DiskFiles", "Ordner, Dateiname, ID3Album, ID3Artist, ID3Title, ACTitle, Notiz" & SearchstringD_Preview, chk_Suchen_GanzesWort.Checked, "*", True)
                SearchstringDO = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "OrdnerNotizen", "Notiz", chk_Suchen_GanzesWort.Checked, "*", True)
            Else  'Nur ausgewählte Spalten durchsuchen
                ' In selective mode the folder-note query exists only when the notes box is
                ' ticked, and the same box also adds the file Notiz column. The ID3 box adds genre
                ' and year on top of the three ID3 fields used in all-columns mode.
                If chk_Suchen_Spalte_Notizen.Checked = True Then SearchstringDO = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "OrdnerNotizen", "Notiz", chk_Suchen_GanzesWort.Checked, "*", True)

                Dim SpaltenString As String = ""

                If chk_Suchen_Spalte_DateienOrdner.Checked = True Then SpaltenString &= "Ordner, Dateiname, "
                If chk_Suchen_Spalte_ID3Tag.Checked = True Then SpaltenString &= "ID3Album, ID3Artist, ID3Genre, ID3Title, ID3Year, "
                If chk_Suchen_Spalte_Titel.Checked = True Then SpaltenString &= "ACTitle, "
                If chk_Suchen_Spalte_Notizen.Checked = True Then SpaltenString &= "Notiz, "
                SpaltenString = Trim(SpaltenString)
                If Strings.Right(SpaltenString, 1) = "," Then SpaltenString = Trim(Strings.Left(SpaltenString, Len(SpaltenString) - 1))

                If Not (SpaltenString = "") Then SearchstringD = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "DiskFiles", SpaltenString, chk_Suchen_GanzesWort.Checked, "*", True)

            End If

            'Zellenstyle für Suchergebnisse erstellen
            Dim LS_Kleiner As New ElementStyle
            ' LS_Kleiner is the far-aligned regular style shared by cells 2, 4 and 5 of every
            ' folder and file node, in both normal and selected state.
            With LS_Kleiner
                .TextAlignment = eStyleTextAlignment.Far ' Alignment property
                .TextLineAlignment = eStyleTextAlignment.Near
                .Font = New Font(Tree_Suchergebnis.Font, FontStyle.Regular)

                .WordWrap = False
            End With

            '----------------
            'Inhalt suchen:
            'Teil 1: Nach Ordner, ACTitle sowie ID3Tags

            'Formatprovider (US Date) für ID3 TimeStamp erstellen...
            Dim enUSformat As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo("en-US").DateTimeFormat


            'Liste der bereits aufgelisteten Ordner erstellen (wegen folder.lst suche)
            Dim OrdnerArrayList As New ArrayList
            ' OrdnerArrayList and FilesArrayList hold the folders and files already placed in the
            ' tree across all disks, so neither the folder-list pass nor the file query adds an
            ' entry twice. Folder keys are the path alone. File keys join disk ID, folder and file
            ' name, e.g. "ABC" & "Music\" & "a.mp3" gives "ABCMusic\a.mp3".
            Dim FilesArrayList As New ArrayList
            ' Maps disk positions onto progress 10 to 100. Example: with 3 disks, index 0 reports
            ' (1/3)*90+10 = 40 and index 2 reports 100. With no disk IDs the loop body never runs.
            For DiskIDX = 0 To DiskIDs.Count - 1
                SuchProgress((((DiskIDX + 1) / DiskIDs.Count) * 90) + 10)
                ' Checked before each disk, so a cancel pressed during the previous disk stops the
                ' search before another database is opened.
                If btn_SucheAbbrechen.Enabled = False Then Exit For
                ' The percentage uses the same formula as the progress bar, formatted without
                ' decimals, so the first of 3 disks shows "40%".
                lbl_Suchinfo.Text = LangTxt(1424) & "<br/>" & Format(((((DiskIDX + 1) / DiskIDs.Count)) * 90) + 10, "##0") & "%... " & LangTxt(1425) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1426) & "..."
                My.Application.DoEvents()

                'Datenbank vorhanden?
                Dim SourceTDX As String = GlobalSettings.Ordner_Datenbank & DiskIDs(DiskIDX) & ".dscdb"
                ' Disks whose database file does not exist in GlobalSettings.Ordner_Datenbank are
                ' skipped without a message. Their disk-level nodes from above stay in the tree.
                If System.IO.File.Exists(SourceTDX) = True Then 'Datenbank vorhanden, jetzt suche starten

                    '##Folder-suche##
                    If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_DateienOrdner.Checked = True Then
                        ' The folder pass reads Folder.lst from the disk's media cache instead of
                        ' the database, and only when that file exists.
                        If System.IO.File.Exists(CacheOrdner & "Media\" & DiskIDs(DiskIDX) & "\Folder.lst") = True Then 'Ordnerliste vorhanden, jetzt suche starten
                            'Folder.lst öffnen, wenn vorhanden
                            Dim OrdnerListArray As ArrayList = GBFF.LoadArrayList(CacheOrdner & "Media\" & DiskIDs(DiskIDX) & "\Folder.lst")
                            ' Iteration starts at index 1, so the first entry of the loaded list
                            ' is never examined. Each later entry is split on ¦ and used only when
                            ' it has exactly five fields. Field 0 is the disk-prefixed path, field
                            ' 2 the text matched against the terms, field 3 goes to cell 5, and
                            ' field 4 is the timestamp.
                            For OrdnerListArrayX As Double = 1 To OrdnerListArray.Count - 1
                                Dim LstSplit() As String = Split(OrdnerListArray(OrdnerListArrayX), "¦")

                                If LstSplit.Length = 5 Then 'Enthält 5 elemente! Sollte Stimmen
                                    If SuchWortIstIn(LstSplit(2), M_Suchwoerter_A) = True Then 'Suchwort ist in Folder enthalten!

                                        Dim DiskIDaufFolderarray As String = DiskIDs(DiskIDX)

                                        'Trefferfolder erstellen, wenn noch nicht gemacht und einsortieren
                                        Dim Y_Trefferfolder As String = Strings.Right(LstSplit(0), Len(LstSplit(0)) - Len(DiskIDaufFolderarray) - 1)
                                        Dim Y_TrefferfolderID3Timestamp As DateTime = Now

                                        Try
                                            ' The # characters have no DateTime meaning and must
                                            ' appear literally around the value, which is read
                                            ' with a 12-hour clock and an en-US AM/PM marker. If
                                            ' parsing fails the exception is swallowed and the
                                            ' current time stays in place.
                                            Y_TrefferfolderID3Timestamp = DateTime.ParseExact(LstSplit(4), "#M/d/yyyy hh:mm:ss tt#", enUSformat)
                                        Catch ex As Exception
                                        End Try
                                        Dim Y_TrefferfolderID3Year As String = LstSplit(3)

                                        ' The disk may have had no disk-level hit, so
                                        ' SuchenCreateDiskNode is called before the tree is
                                        ' searched for a node with this ID.
                                        If DiskIDArrayList.Contains(DiskIDaufFolderarray) = False Then
                                            'DiskID ist nicht mehr in der Trefferliste! -erst hinzufügen!
                                            SuchenCreateDiskNode(DiskIDaufFolderarray)
                                            DiskIDArrayList.Add(DiskIDaufFolderarray)
                                        End If
                                        'Trefferliste nach DiskIDNode durchsuchen
                                        Dim Folderdisknode As Node = Nothing 'Treffer-Disk node
                                        ' Linear search over the top-level nodes. The first node
                                        ' whose Name equals the disk ID is used.
                                        For TSx As Integer = 0 To Tree_Suchergebnis.Nodes.Count - 1 'Durch alle vorhandenen Trefferdisks durchwandern und mit dem Node-Namen (=DiskID) vergleichen; sofern treffer: die referenz speichern
                                            If Tree_Suchergebnis.Nodes.Item(TSx).Name = DiskIDaufFolderarray Then
                                                'Referenz für Disknode Abgefragte definieren
                                                Folderdisknode = Tree_Suchergebnis.Nodes(TSx) : Exit For
                                            End If
                                        Next

                                        ' When no top-level node carries this disk ID, the hit is
                                        ' neither shown nor counted.
                                        If Not (Folderdisknode Is Nothing) Then 'Suchnode für Diskabgef. vorhanden
                                            If OrdnerArrayList.Contains(Y_Trefferfolder) = False Then 'Y_Trefferfolder ist nicht in der Trefferliste!
                                                'Suchergebnisordner erstellen
                                                Dim Suchergebnisfolder As New Node
                                                With Suchergebnisfolder
                                                    ' TagString records the node kind and path as
                                                    ' "Folder|<path>|". File nodes use
                                                    ' "File|<folder>|<name>" instead.
                                                    .Name = DiskIDaufFolderarray : .TagString = "Folder|" & Y_Trefferfolder & "|"
                                                    'Spalten auffüllen
                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell)
                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell)

                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell)


                                                    .Cells(2).StyleNormal = LS_Kleiner
                                                    .Cells(2).StyleSelected = LS_Kleiner
                                                    .Cells(4).StyleNormal = LS_Kleiner
                                                    .Cells(4).StyleSelected = LS_Kleiner
                                                    .Cells(5).StyleNormal = LS_Kleiner
                                                    .Cells(5).StyleSelected = LS_Kleiner
                                                    ' Column layout shared by folder and file nodes:
                                                    ' cell 1 is the name with its icon, 2 size or
                                                    ' duration, 3 type text, 4 date, 5 year or
                                                    ' attributes, 6 media info, and 7 the note.
                                                    .Cells(0).Text = ""
                                                    .Cells(1).Text = Y_Trefferfolder : .Cells(1).Images.Image = My.Resources.Closed_Folder_16

                                                    ' Paths whose last five characters, trimmed and
                                                    ' lower-cased, are ".zip\", ".rar\" or ".cab\" get
                                                    ' an archive icon and the LangTxt(823) type text.
                                                    ' Every other path gets LangTxt(824), including one
                                                    ' shorter than five characters.
                                                    If Len(Y_Trefferfolder) >= 5 Then
                                                        Select Case Strings.Right(LCase(Trim(Y_Trefferfolder)), 5)
                                                            Case ".zip\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Winzip1_16
                                                            Case ".rar\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Winrar1_16
                                                            Case ".cab\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Cabview1_16
                                                            Case Else
                                                                .Cells(3).Text = LangTxt(824)
                                                        End Select
                                                    Else
                                                        .Cells(3).Text = LangTxt(824)
                                                    End If


                                                    ' Format "g" gives the short date and time of the
                                                    ' current culture. If the timestamp did not parse,
                                                    ' this shows the moment of the search.
                                                    .Cells(4).Text = Format(Y_TrefferfolderID3Timestamp, "g")
                                                    .Cells(5).Text = Y_TrefferfolderID3Year
                                                    .Cells(6).Text = ""
                                                    ' The note comes from WP.getOrdnerNotiz for the disk
                                                    ' being scanned and this folder path.
                                                    .Cells(7).Text = WP.getOrdnerNotiz(DiskIDs(DiskIDX), Y_Trefferfolder)

                                                    'Tooltipp erstellen:
                                                    Dim infos_year As String = ", " & .Cells(5).Text : If Trim(.Cells(5).Text) = "" Then infos_year = ""
                                                    ' The year and note parts of the tooltip are dropped
                                                    ' when blank, so no dangling comma or empty line
                                                    ' appears.
                                                    Dim Notiz_Folder As String = "<br/>" & .Cells(7).Text : If Trim(.Cells(7).Text) = "" Then Notiz_Folder = ""
                                                    CreateSuperTooltipp(Suchergebnisfolder, "<b>" & Y_Trefferfolder & "</b><br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_year & Notiz_Folder, False, True)

                                                    .ContextMenu = Kontext_Anderer
                                                End With 'Suchergebnisfolder erstellen
                                                'Suchergebnisfolder einsortieren & Disk ausklappen
                                                Folderdisknode.Expanded = True
                                                ' The disk node is expanded whenever a child is
                                                ' added, so the results are visible without a click.
                                                Folderdisknode.Nodes.Add(Suchergebnisfolder)

                                                SucheBisherTrefferAnzahl += 1

                                                'Ordner in Trefferliste einsortieren
                                                OrdnerArrayList.Add(Y_Trefferfolder)
                                            End If
                                        End If

                                    End If
                                End If
                                ' Checked after every list entry, so a cancel stops the folder
                                ' pass within one entry.
                                If btn_SucheAbbrechen.Enabled = False Then Exit For
                            Next
                        End If

                    End If

                    ' Refreshes the status between the folder-list pass and the database queries,
                    ' so the shown count includes folders found in Folder.lst.
                    lbl_Suchinfo.Text = LangTxt(1424) & "<br/>" & Format(((((DiskIDX + 1) / DiskIDs.Count)) * 90) + 10, "##0") & "%... " & LangTxt(1425) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1426) & "..."
                    My.Application.DoEvents()

                    'ACTitle und ID3Tag immer abfragen, Dateiname/Ordner nur ausfiltern
                    Dim SourceDB_ACIDConnStr As String = Replace(Files_oConnConStr, "%DB%", SourceTDX)
                    ' Each disk database gets its own connection string, made by replacing %DB% in
                    ' Files_oConnConStr with the file path. The Finally below closes the reader
                    ' and the connection even when a query throws.
                    Dim oConnDisk_ACID As New OleDbConnection(SourceDB_ACIDConnStr)
                    Dim oCmdDisk_ACID As New OleDbCommand : oCmdDisk_ACID.Connection = oConnDisk_ACID
                    Dim oRead_ACID As OleDbDataReader = Nothing 'Datenbank-Lesecommand initialisieren
                    Try
                        oConnDisk_ACID.Open() 'Dateidatenbank öffnen

                        Dim DateiName As String, DateiOrdner As String, DiskID As String, Notiz As String, SuchIndex As String
                        Dim Dateincreation As DateTime, PicW As Integer, PicH As Integer, PicRes As Integer
                        Dim Dateisize As Double, Dateiattribs As String, Dateiinterpret As String
                        Dim Dateititel As String, ACTitle As String, ACTitleEntry As String, ACDuration As String
                        Dim ID3Album As String, ImageInfo As String, Dateiendung As String, AudioTitel As String
                        'Ergebnisse dieser Diskdatenbank abfragen
                        If Not (SearchstringD = "") And btn_SucheAbbrechen.Enabled Then 'Suchstring Dateien & Ordner und id3//ac-Titel vorhanden? So ja abfragen
                            'Suchstring ausführen!
                            oCmdDisk_ACID.CommandText = SearchstringD
                            oRead_ACID = oCmdDisk_ACID.ExecuteReader()

                            ' Each row describes one file. Its fields are read by name and passed
                            ' through Restore_Sonderzeichen before matching.
                            Do While oRead_ACID.Read()
                                'Den Wert aus dem Cursor herausziehen und in eine neue Variable ablegen:
                                DiskID = oRead_ACID.GetString(oRead_ACID.GetOrdinal("DiskID"))
                                DateiOrdner = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Ordner")))
                                DateiName = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Dateiname")))
                                ID3Album = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("ID3Album")))
                                Dateiinterpret = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("ID3Artist")))
                                Dateititel = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("ID3Title")))
                                ACTitle = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("ACTitle")))
                                Dateiendung = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Extens")))
                                ' GetDateTime and GetString throw when a column holds another type
                                ' or DBNull. Only the duration, picture and track reads below are
                                ' wrapped in Try blocks.
                                Dateincreation = oRead_ACID.GetDateTime(oRead_ACID.GetOrdinal("LastWrite"))
                                Dateiattribs = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Attr")))
                                Notiz = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Notiz")))
                                SuchIndex = ""
                                ' SuchIndex is read only when previews are enabled, because only
                                ' then was it added to the column list given to ParseToSQLstring.
                                ' Otherwise it stays empty.
                                If chk_Suchen_Dokumentvorschauen.Checked = True Then SuchIndex = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("SuchIndex")))
                                ImageInfo = ""
                                ' Select Case compares the stored extension exactly, so only these
                                ' lower-case spellings receive audio or picture info. Any other
                                ' type leaves ImageInfo empty.
                                Select Case Dateiendung
                                    ' Example: album "A", artist "B", title "C" and duration
                                    ' "3:05" give "(A) - B - C   (3:05)". A blank album gives "B -
                                    ' C   (3:05)", and a failed duration read leaves the
                                    ' parentheses empty.
                                    Case "aac", "ape", "flac", "monkey", "mp3", "ogg", "wav", "wma", "mp4"
                                        'Audiodatei: Titelinfo aus Album, Interpret, Titel und Dauer zusammenstellen
                                        ACTitleEntry = ""
                                        AudioTitel = ""
                                        If Trim(ID3Album) <> "" Then 'ID3Album not empty
                                            AudioTitel = "(" & ID3Album & ") - " & Dateiinterpret
                                        Else 'ID3Album empty
                                            AudioTitel = Dateiinterpret
                                        End If
                                        AudioTitel &= " - " & Dateititel
                                        ACDuration = ""
                                        Try
                                            ACDuration = Trim(Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("ID3Duration"))))
                                        Catch ex As Exception
                                            'prevent error
                                        End Try
                                        AudioTitel &= "   (" & ACDuration & ")"

                                        ImageInfo = AudioTitel
                                    Case "psd", "pcx", "tif", "tga", "jpg", "png", "bmp", "gif"
                                        ' Each picture value is read separately and falls back to
                                        ' 0 on failure. Example: 1024, 768 and 72 give "1,024 x
                                        ' 768 Pixel, 72 dpi", using the current culture's group
                                        ' separator.
                                        PicW = 0 : PicH = 0 : PicRes = 0
                                        Try
                                            PicW = CInt(oRead_ACID.GetValue(oRead_ACID.GetOrdinal("PicW")))
                                        Catch ex As Exception
                                        End Try 'prevent error
                                        Try
                                            PicH = CInt(oRead_ACID.GetValue(oRead_ACID.GetOrdinal("PicH")))
                                        Catch ex As Exception
                                        End Try 'prevent error
                                        Try
                                            PicRes = CInt(oRead_ACID.GetValue(oRead_ACID.GetOrdinal("PicRes")))
                                        Catch ex As Exception
                                        End Try 'prevent error
                                        ImageInfo = Format(PicW, "###,###,###,##0") & " x " & Format(PicH, "###,###,###,##0") & " Pixel, " & Format(PicRes, "###,###,###,##0") & " dpi"

                                End Select

                                ' Groesse is read as a generic value and converted with CDbl for
                                ' WP.FormatSpeicherplatz in cell 2.
                                Dateisize = CDbl(oRead_ACID.GetValue(oRead_ACID.GetOrdinal("Groesse")))
                                ' A file hit on a disk without a handled node calls
                                ' SuchenCreateDiskNode. The ID is recorded right after, so the
                                ' call happens once per disk.
                                If DiskIDArrayList.Contains(DiskID) = False Then 'DiskID ist nicht mehr in der Trefferliste! -erst hinzufügen!
                                    SuchenCreateDiskNode(DiskID)
                                    DiskIDArrayList.Add(DiskID)
                                End If
                                'Trefferliste nach DiskIDNode durchsuchen

                                Dim Trefferdisknode As Node = Nothing
                                For TSx = 0 To Tree_Suchergebnis.Nodes.Count - 1 'Durch alle vorhandenen Trefferdisks durchwandern und mit dem Node-Namen=DiskID vergleichen; sofern treffer: die referenz speichern
                                    If Tree_Suchergebnis.Nodes.Item(TSx).Name = DiskID Then
                                        'Referenz für Disknode Abgefragte definieren
                                        Trefferdisknode = Tree_Suchergebnis.Nodes(TSx) : Exit For
                                    End If
                                Next

                                If Not (Trefferdisknode Is Nothing) Then 'Suchnode für Diskabgef. vorhanden


                                    'Ordner --> Suchergebnisordner erstellen, wenn nocht nicht vorhanden, zu Ergebnissliste hinzufügen
                                    'ID3tag/ACtitle --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren
                                    'Notiz --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren
                                    'Dateiname --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren

                                    'Suchergebnisordner erstellen, wenn nocht nicht vorhanden, zu Ergebnissliste hinzufügen
                                    If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_DateienOrdner.Checked = True Then 'Spalte Ordner prüfen
                                        ' Matches only the value WP.LastFolderNameFromFolder
                                        ' returns for the row's folder. Each folder path is added
                                        ' once per search, by whichever disk or row reaches it
                                        ' first.
                                        If SuchWortIstIn(WP.LastFolderNameFromFolder(DateiOrdner), M_Suchwoerter_A) = True Then 'Suchwort ist in FolderLastname enthalten!

                                            If OrdnerArrayList.Contains(DateiOrdner) = False Then
                                                'Suchnode existiert noch nicht --> erstellen
                                                Dim Suchergebnisfolder = New Node
                                                With Suchergebnisfolder
                                                    .Name = DiskID : .TagString = "Folder|" & DateiOrdner & "|"
                                                    'Spalten auffüllen
                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell)
                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell)

                                                    .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell)


                                                    .Cells(2).StyleNormal = LS_Kleiner
                                                    .Cells(2).StyleSelected = LS_Kleiner
                                                    .Cells(4).StyleNormal = LS_Kleiner
                                                    .Cells(4).StyleSelected = LS_Kleiner
                                                    .Cells(5).StyleNormal = LS_Kleiner
                                                    .Cells(5).StyleSelected = LS_Kleiner
                                                    .Cells(0).Text = ""
                                                    .Cells(1).Text = DateiOrdner : .Cells(1).Images.Image = My.Resources.Closed_Folder_16

                                                    ' Same archive-suffix rule as in the folder-list
                                                    ' pass.
                                                    If Len(DateiOrdner) >= 5 Then
                                                        Select Case Strings.Right(LCase(Trim(DateiOrdner)), 5)
                                                            Case ".zip\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Winzip1_16
                                                            Case ".rar\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Winrar1_16
                                                            Case ".cab\"
                                                                .Cells(3).Text = LangTxt(823) : .Cells(1).Images.Image = My.Resources.Cabview1_16
                                                            Case Else
                                                                .Cells(3).Text = LangTxt(824)
                                                        End Select
                                                    Else
                                                        .Cells(3).Text = LangTxt(824)
                                                    End If


                                                    ' For a folder hit taken from a file row, the date,
                                                    ' attributes and media info come from the first
                                                    ' matching row that reached this folder.
                                                    .Cells(4).Text = Format(Dateincreation, "g")
                                                    .Cells(5).Text = Dateiattribs
                                                    .Cells(6).Text = ImageInfo
                                                    ' The note is looked up with the disk ID of the
                                                    ' database being scanned, DiskIDs(DiskIDX), and the
                                                    ' row's folder path.
                                                    .Cells(7).Text = WP.getOrdnerNotiz(DiskIDs(DiskIDX), DateiOrdner)
                                                    Dim infos_attribute As String = ", " & .Cells(5).Text : If Trim(.Cells(5).Text) = "" Then infos_attribute = ""

                                                    Dim Notiz_Folder As String = "<br/>" & .Cells(7).Text : If Trim(.Cells(7).Text) = "" Then Notiz_Folder = ""

                                                    CreateSuperTooltipp(Suchergebnisfolder, "<b>" & DateiOrdner & "</b><br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_attribute & Notiz_Folder, False, True)
                                                    .ContextMenu = Kontext_Anderer

                                                End With 'Suchergebnisfolder erstellen
                                                'Suchergebnisfolder einsortieren & Disk ausklappen
                                                Trefferdisknode.Expanded = True
                                                Trefferdisknode.Nodes.Add(Suchergebnisfolder)

                                                'Ordner in Trefferliste einsortieren
                                                OrdnerArrayList.Add(DateiOrdner)

                                                SucheBisherTrefferAnzahl += 1
                                            End If
                                        End If
                                    End If

                                    'ID3tag/ACtitle --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren
                                    'Notiz --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren
                                    'Dateiname --> Suchergebnisdatei erstellen, wenn noch nicht vorhanden, einsortieren
                                    Dim TrefferFID3Title As Boolean = False : Dim TrefferFID3Artist As Boolean = False : Dim TrefferFID3Album As Boolean = False
                                    ' The file-level checks form a cascade. ID3 title, artist and
                                    ' album, then track title, file name and finally the preview
                                    ' index are tried in that order and stop at the first match,
                                    ' so at most one of these flags is True. The note is checked
                                    ' on its own, so a file can match on its note and one other
                                    ' field.
                                    Dim TrefferFACTitle As Boolean = False : Dim TrefferFDateiName As Boolean = False : Dim TrefferFNotiz As Boolean = False
                                    If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Notizen.Checked = True Then
                                        TrefferFNotiz = SuchWortIstIn(Notiz, M_Suchwoerter_A)
                                    End If 'Spalte Notiz prüfen
                                    If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_ID3Tag.Checked = True Then TrefferFID3Title = SuchWortIstIn(Dateititel, M_Suchwoerter_A)
                                    If TrefferFID3Title = False Then
                                        If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_ID3Tag.Checked = True Then TrefferFID3Artist = SuchWortIstIn(Dateiinterpret, M_Suchwoerter_A)
                                        If TrefferFID3Artist = False Then
                                            If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_ID3Tag.Checked = True Then TrefferFID3Album = SuchWortIstIn(ID3Album, M_Suchwoerter_A)
                                            If TrefferFID3Album = False Then
                                                If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_Titel.Checked = True Then TrefferFACTitle = SuchWortIstIn(ACTitle, M_Suchwoerter_A)
                                                If TrefferFACTitle = False Then
                                                    If chk_Suchen_Alles.Checked = True Or chk_Suchen_Spalte_DateienOrdner.Checked = True Then TrefferFDateiName = SuchWortIstIn(DateiName, M_Suchwoerter_A)
                                                    ' The preview index is checked whatever the
                                                    ' checkboxes say, but it holds text only when
                                                    ' previews are enabled.
                                                    If TrefferFDateiName = False Then TrefferFDateiName = SuchWortIstIn(SuchIndex, M_Suchwoerter_A)
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' FilesArrayList prevents a second node for the same
                                    ' combination of disk, folder and file name.
                                    If TrefferFACTitle = True Or TrefferFDateiName = True Or TrefferFID3Album = True Or TrefferFID3Artist = True Or TrefferFID3Title = True Or TrefferFNotiz = True Then
                                        If FilesArrayList.Contains(DiskID & DateiOrdner & DateiName) = False Then 'Treffer ist noch nicht in ArrayList --> hinzufügen
                                            Dim Suchergebnisdatei As New Node
                                            With Suchergebnisdatei
                                                .Name = DiskID
                                                .Cells.Add(New Cell) : .Cells.Add(New Cell)
                                                .Cells.Add(New Cell) : .Cells.Add(New Cell)

                                                .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell) : .Cells.Add(New Cell)


                                                .Cells(2).StyleNormal = LS_Kleiner
                                                .Cells(2).StyleSelected = LS_Kleiner
                                                .Cells(4).StyleNormal = LS_Kleiner
                                                .Cells(4).StyleSelected = LS_Kleiner
                                                .Cells(5).StyleNormal = LS_Kleiner
                                                .Cells(5).StyleSelected = LS_Kleiner
                                                .Cells(0).Text = ""

                                                ' A track-title hit is shown as an audio track with
                                                ' its own tooltip and the Kontext_Anderer menu.
                                                ' Every other hit is shown as a file with
                                                ' Kontext_Datei.
                                                If TrefferFACTitle = True Then
                                                    'ACTitle
                                                    Dim ACTrackNumber As Double = 0 : Try : ACTrackNumber = oRead_ACID.GetValue(oRead_ACID.GetOrdinal("ACTrackNo")) : Catch ex As Exception : End Try 'prevent error
                                                    Dim ACDur As String = "" : Try : ACDur = oRead_ACID.GetString(oRead_ACID.GetOrdinal("ACDuration")) : Catch ex As Exception : End Try 'prevent error
                                                    If ACTrackNumber > 0 And ACTrackNumber < 100 Then
                                                        .Cells(1).Text = "Track " & Format(ACTrackNumber, "##0") & ": " & ACTitle
                                                    Else
                                                        .Cells(1).Text = ACTitle
                                                    End If
                                                    .Cells(1).Images.Image = My.Resources.AudioSpur_16
                                                    .Cells(2).Text = "(" & ACDur & ")"
                                                    .Cells(3).Text = LangTxt(1427) 'Titel
                                                    .Cells(4).Text = ""
                                                    .Cells(5).Text = ""
                                                    .Cells(6).Text = ""
                                                    .Cells(7).Text = ""
                                                    'Tooltipp erstellen:
                                                    CreateSuperTooltipp(Suchergebnisdatei, "<b>" & ACTitle & "</b><br/>" & LangTxt(1427) & ", " & LangTxt(1428) & ": " & ACDur, False, True)

                                                    .ContextMenu = Kontext_Anderer
                                                Else
                                                    .Cells(1).Text = DateiName
                                                    .Cells(1).Images.Image = My.Resources.Closed_Folder_16

                                                    ' WP.FormatSpeicherplatz turns Dateisize into
                                                    ' display text, and frmMain.KlartextTypVonExtension
                                                    ' supplies the type text for cell 3.
                                                    .Cells(2).Text = WP.FormatSpeicherplatz(Dateisize, "#")

                                                    .Cells(3).Text = frmMain.KlartextTypVonExtension(Dateiendung)


                                                    'Extension-Icons!
                                                    Dim cleanExt As String = GBFunc.AllowedChars(LCase(Dateiendung), "0123456798qwertzuiopasdfghjklyxcvbnm")
                                                    ' Icons are fetched once per extension and kept in
                                                    ' frmMain.ImageList16 under the cleaned extension,
                                                    ' so later files with the same extension reuse them.
                                                    ' A placeholder "z.<ext>" is written to session temp
                                                    ' and passed to GBgetIcon.ExtractIcons, with a
                                                    ' 16-pixel target in the cache's Ext folder and a
                                                    ' 32-pixel target in session temp. The placeholder
                                                    ' and the 32-pixel file are then deleted, and errors
                                                    ' while deleting or adding are ignored.
                                                    If Not (frmMain.ImageList16.Images.ContainsKey(cleanExt)) Then
                                                        'Extension Icon abfragen! Diesen hier gibt es noch nicht!
                                                        System.IO.File.WriteAllText(sessiontemp & "z." & cleanExt, "...")
                                                        GBgetIcon.ExtractIcons(sessiontemp & "z." & cleanExt, CacheOrdner & "Ext\" & cleanExt & "_16p.png", sessiontemp & cleanExt & "_32.png")
                                                        Try
                                                            System.IO.File.Delete(sessiontemp & "z." & cleanExt)
                                                        Catch ex As Exception
                                                        End Try
                                                        Dim ImporticonExtICO = New PictureBox
                                                        If System.IO.File.Exists(CacheOrdner & "Ext\" & cleanExt & "_16p.png") = True Then
                                                            ImporticonExtICO.Load(CacheOrdner & "Ext\" & cleanExt & "_16p.png")
                                                            Try
                                                                frmMain.ImageList16.Images.Add(cleanExt, ImporticonExtICO.Image.Clone)
                                                            Catch ex As Exception
                                                            End Try 'prevent error
                                                        End If
                                                        ImporticonExtICO.Dispose()
                                                        Try
                                                            System.IO.File.Delete(sessiontemp & cleanExt & "_32.png")
                                                        Catch ex As Exception
                                                        End Try
                                                    End If

                                                    ' The cell gets a clone of the list image, so each
                                                    ' node owns its copy. When no icon could be stored
                                                    ' for the extension, the generic file icon is used.
                                                    If frmMain.ImageList16.Images.ContainsKey(cleanExt) Then
                                                        Try
                                                            .Cells(1).Images.Image = CType(frmMain.ImageList16.Images.Item(cleanExt).Clone, Image)
                                                        Catch ex As Exception
                                                        End Try
                                                    Else
                                                        .Cells(1).Images.Image = My.Resources.Datei_16
                                                    End If
                                                    ' Only file-style nodes get a "File|<folder>|<name>"
                                                    ' TagString; track nodes get none.
                                                    .TagString = "File|" & DateiOrdner & "|" & DateiName
                                                    .Cells(4).Text = Format(Dateincreation, "g")
                                                    .Cells(5).Text = Dateiattribs
                                                    .Cells(6).Text = ImageInfo
                                                    .Cells(7).Text = Notiz

                                                    'Tooltipp erstellen:
                                                    Dim infos_year As String = ", " & .Cells(5).Text : If Trim(.Cells(5).Text) = "" Then infos_year = ""
                                                    ' For ID3 hits, cell 6 gets an icon for the matched
                                                    ' field and the tooltip starts with ImageInfo. For
                                                    ' file-name, preview or note hits, the tooltip
                                                    ' starts with the file name.
                                                    If TrefferFID3Album = True Then
                                                        .Cells(6).Images.Image = My.Resources.ID3Album_16
                                                        CreateSuperTooltipp(Suchergebnisdatei, "<b>" & ImageInfo & "</b><br/>" & DateiName & "<br/>" & LangTxt(1429) & " " & DateiOrdner & "<br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_year, False, True)
                                                    ElseIf TrefferFID3Artist = True Then
                                                        .Cells(6).Images.Image = My.Resources.Artist_16
                                                        CreateSuperTooltipp(Suchergebnisdatei, "<b>" & ImageInfo & "</b><br/>" & DateiName & "<br/>" & LangTxt(1429) & " " & DateiOrdner & "<br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_year, False, True)
                                                    ElseIf TrefferFID3Title = True Then
                                                        .Cells(6).Images.Image = My.Resources.AudioSpur_16
                                                        CreateSuperTooltipp(Suchergebnisdatei, "<b>" & ImageInfo & "</b><br/>" & DateiName & "<br/>" & LangTxt(1429) & " " & DateiOrdner & "<br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_year, False, True)
                                                    Else
                                                        CreateSuperTooltipp(Suchergebnisdatei, "<b>" & DateiName & "</b><br/>in Ordner: " & DateiOrdner & "<br/>" & .Cells(3).Text & "<br/>" & .Cells(4).Text & infos_year, False, True)
                                                    End If

                                                    .ContextMenu = Kontext_Datei
                                                End If


                                            End With 'Suchergebnisdatei erstellen
                                            'Suchergebnisdatei einsortieren
                                            Trefferdisknode.Expanded = True : Trefferdisknode.Nodes.Add(Suchergebnisdatei)

                                            'Datei in Trefferliste einsortieren
                                            FilesArrayList.Add(DiskID & DateiOrdner & DateiName)

                                            SucheBisherTrefferAnzahl += 1
                                        End If
                                    End If


                                End If 'Treffer Diskknoten vorhanden prüfen
                                ' True when the hit count is a whole multiple of 75, so the status
                                ' text is refreshed at 0, 75, 150 and so on. Example: 150/75 = 2
                                ' equals 150 \ 75 = 2, while 151/75 = 2.01 differs from 2. As the
                                ' check runs on every row, it stays true for each row read while
                                ' the count sits on such a multiple.
                                If SucheBisherTrefferAnzahl / 75 = CLng(SucheBisherTrefferAnzahl) \ 75 Then
                                    lbl_Suchinfo.Text = LangTxt(1424) & "<br/>" & Format(((((DiskIDX + 1) / DiskIDs.Count)) * 90) + 10, "##0") & "%... " & LangTxt(1425) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1426) & "..."
                                    My.Application.DoEvents()
                                End If

                                ' Checked after every row, so a cancel stops the file query within
                                ' one record. The reader is then closed below.
                                If btn_SucheAbbrechen.Enabled = False Then
                                    Exit Do
                                End If
                            Loop

                            ' The reader must be closed before the same command runs the
                            ' folder-note query on this connection.
                            oRead_ACID.Close()
                        End If

                        ' Refreshed after the file query, so the count includes its hits before
                        ' the folder-note query starts.
                        lbl_Suchinfo.Text = LangTxt(1424) & "<br/>" & Format(((((DiskIDX + 1) / DiskIDs.Count)) * 90) + 10, "##0") & "%... " & LangTxt(1425) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1426) & "..."
                        My.Application.DoEvents()

                        '##Ordnernotizsuche##
                        If Not (SearchstringDO = "") And btn_SucheAbbrechen.Enabled Then 'Suchstring Ordnernotiz vorhanden? So ja abfragen
                            'Suchstring ausführen!
                            oCmdDisk_ACID.CommandText = SearchstringDO
                            oRead_ACID = oCmdDisk_ACID.ExecuteReader()

                            ' Every returned folder-note row adds its own child node. Unlike
                            ' folders and files, no list of already shown notes is kept.
                            Do While oRead_ACID.Read
                                'Den Wert aus dem Cursor herausziehen und in eine neue Variable ablegen:
                                DiskID = oRead_ACID.GetString(oRead_ACID.GetOrdinal("DiskID"))
                                DateiOrdner = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Ordner")))
                                Notiz = Restore_Sonderzeichen(oRead_ACID.GetString(oRead_ACID.GetOrdinal("Notiz")))

                                If DiskIDArrayList.Contains(DiskID) = False Then 'DiskID ist nicht mehr in der Trefferliste! -erst hinzufügen!
                                    SuchenCreateDiskNode(DiskID)
                                    DiskIDArrayList.Add(DiskID)
                                End If
                                'Trefferliste nach DiskIDNode durchsuchen
                                Dim Trefferdisknode As Node = Nothing
                                For TSx = 0 To Tree_Suchergebnis.Nodes.Count - 1 'Durch alle vorhandenen Trefferdisks durchwandern und mit dem Node-Namen=DiskID vergleichen; sofern treffer: die referenz speichern
                                    If Tree_Suchergebnis.Nodes.Item(TSx).Name = DiskID Then
                                        'Referenz für Disknode Abgefragte definieren
                                        Trefferdisknode = Tree_Suchergebnis.Nodes(TSx) : Exit For
                                    End If
                                Next


                                If Not (Trefferdisknode Is Nothing) Then 'Suchnode für Diskabgef. vorhanden
                                    'Ordnernotiznode erstellen
                                    Dim OrdnerNotizNode As New Node
                                    ' TagString uses the same "Folder|<path>|" form as folder
                                    ' hits, so the node refers to the folder that carries the
                                    ' note.
                                    With OrdnerNotizNode : .Name = DiskID : .TagString = "Folder|" & DateiOrdner & "|"
                                        .Image = My.Resources.Notiz2_16 : .Text = LangTxt(1430) & " <i>" & Notiz & "</i>"
                                        .ContextMenu = Kontext_Anderer
                                    End With
                                    ' Once a child is added, this disk node is no longer removed
                                    ' by the cleanup of empty disks at the end.
                                    Trefferdisknode.Nodes.Add(OrdnerNotizNode) : Trefferdisknode.Expanded = True
                                    SucheBisherTrefferAnzahl += 1
                                End If

                                ' Same multiple-of-75 refresh rule as in the file loop.
                                If SucheBisherTrefferAnzahl / 75 = CLng(SucheBisherTrefferAnzahl) \ 75 Then
                                    lbl_Suchinfo.Text = LangTxt(1424) & "<br/>" & Format(((((DiskIDX + 1) / DiskIDs.Count)) * 90) + 10, "##0") & "%... " & LangTxt(1425) & " <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1426) & "..."
                                    My.Application.DoEvents()
                                End If

                                If btn_SucheAbbrechen.Enabled = False Then
                                    Exit Do
                                End If
                            Loop
                            oRead_ACID.Close()
                        End If


                    Finally
                        'Oleconn Dateidatenbank schließen
                        If oRead_ACID IsNot Nothing AndAlso Not oRead_ACID.IsClosed Then oRead_ACID.Close()
                        oConnDisk_ACID.Close() : oConnDisk_ACID.Dispose()
                    End Try
                End If

            Next DiskIDX

            ' Reports 100% even when the loop ended early through a cancel.
            lbl_Suchinfo.Text = LangTxt(1424) & "<br/>100%: <b>" & Format(SucheBisherTrefferAnzahl, "###,###,###,###,##0") & "</b> " & LangTxt(1431) '"Ergebnisse gefunden."
            My.Application.DoEvents()

            'leere Disks löschen
            For x = 0 To Tree_Suchergebnis.Nodes.Count - 1
                If x >= 0 And x < Tree_Suchergebnis.Nodes.Count Then
                    If Tree_Suchergebnis.Nodes.Item(x).Nodes.Count = 0 Then
                        Tree_Suchergebnis.Nodes.RemoveAt(x) : x -= 1
                    End If
                End If
            Next

            ' Sorts the remaining top-level disk nodes once all insertions are done.
            Tree_Suchergebnis.Nodes.Sort()

        Finally
            ' Runs whether the search completed, was cancelled or threw, and returns every control
            ' changed at the start to its idle state.
            pic_Progress_Suche.Visible = False : txt_Benutzersuche.Visible = True

            ' Removes the progress background image from session temp; any error while deleting it
            ' is ignored.
            Try : System.IO.File.Delete(GB_Helper.SessionTemp & SPBack) : Catch ex As Exception : End Try
            ControlBox = True
            Cursor = Cursors.Default
            ' Closes the update block opened when the tree was hidden, and the tree is shown
            ' again.
            Tree_Suchergebnis.EndUpdate()
            lbl_Suchinfo.Text = "" : Panel_SucheLaeuft.Visible = False : Tree_Suchergebnis.Visible = True
            ' The cancel info panel appears only when btn_SucheAbbrechen ended up disabled, which
            ' is how the loops above detect a cancel.
            Panel_AbbruchInfo.Visible = Not (btn_SucheAbbrechen.Enabled)
            KeyPreview = False

            'UI nach Suche wieder aktivieren
            ExpandablePanel_Suchoptionen.Enabled = True : btn_Abbrechen.Enabled = True
            ' CancelButton is set back to btn_Abbrechen, so Escape triggers that button again once
            ' the search is over.
            ControlBox = True : CancelButton = btn_Abbrechen
            My.Application.DoEvents()
        End Try

        ' Selecting and focusing the search box lets the user edit the query right away. A failure
        ' of either call is ignored.
        Try : txt_Benutzersuche.SelectAll() : Catch ex As Exception : End Try
        Try : txt_Benutzersuche.Focus() : Catch ex As Exception : End Try

    End Sub
#End Region

#End Region

End Class
