' Handles the main form's navigation area, the category tree and a housekeeping timer, and
' computes the per-category disk counts and database summary shown beside them. Kategorien_Laden
' fills the tree from the Kategorien table, naming each node by its category ID beside fixed ALLE
' and KEINE nodes, and then raises JetztZaehlen. The polling loop Warten_AufZaehlen sees that
' flag, runs Zaehlen and publishes ZaehlErgebnisse as "ID¦(count)" strings. In the same way
' warten_AufDBInfo reacts to JetztDBInfoErstellen, builds DBInfoText and DBInfoText2 through
' DBInfoErstellen and sets DBInfoAnzeigen, which the timer tick then copies into the status labels
' on the form's thread. Dragging disks onto a category node rewrites their KateID in DiskList and
' triggers a recount, and both loops end only when CancelAllThreads is set.
Imports System.IO
Imports System.Threading
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports System.Data.OleDb


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Globale Variablen in diesem Programmteil"

#End Region

#Region "Steuerelemente"

#End Region

#Region "Allgemeine Procedures (nicht klassen/objektgebunden)"
    ''' <summary>
    ''' Resets OptStartenMit to 0 before the settings dialog opens. After the dialog returns,
    ''' whatever its result, the main form closes if DelCurrentUserSettings or RestartNormal is set.
    ''' </summary>
    Private Sub btn_Optionen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Optionen.Click
        'Optionen anzeigen
        OptStartenMit = 0
        Dim OptionFenster As Form
        OptionFenster = New frm_Einstellungen
        If OptionFenster.ShowDialog(Me) = DialogResult.OK Then
            'Hier kommt was nach dem schliessen von Optionen hin
        End If
        ' A failure while disposing the dialog is ignored, so the close check below still runs.
        Try
            OptionFenster.Dispose()
        Catch ex As Exception

        End Try

        If DelCurrentUserSettings Or RestartNormal Then
            Me.Close()
        End If
    End Sub

    Private Sub btn_Beenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Beenden.Click
        'Ribbonband Kategorien: Programm beenden  ##Muster
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only after loading has finished and while no shutdown is in progress. The timer
    ''' switches itself off for the whole pass and back on at the end, so a slow pass (file deletes,
    ''' memory trimming) cannot overlap the next tick. Each pass does three jobs: trims memory,
    ''' cleans old folders under SessionTemp and shows pending database info.
    ''' </summary>
    Private Sub tmr_RAMwatch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_RAMwatch.Tick
        'Füllt die label in der Statusleiste für den Info-Panel
        '- Debug Info  (ums Rechte)
        If LoadComplete = True And isShuttingDown = False Then

#Region "Speicherbedarf überwachen und minimieren"
            'Speicherbedarf minimieren ab 200 MB frei oder ab 100 MB belegt, aber nur, wenn kein archivieren-Fenster geöffnet ist
            '###Muster im Parent: Timer deaktivieren!
            tmr_RAMwatch.Enabled = False

            'Speicherwerte abfragen
            Dim PMem As Double                     'Auf dem Rechner noch verfügbarer Speicher
            Dim AMem As Double                     'Von der App verbrauchter Speicher

            'Werte berechnen
            PMem = Math.Round(My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024, 0)
            AMem = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)

            ' Both values are in whole MB. Examples: 150 MB free triggers trimming no matter what.
            ' 300 MB used with the archive window open does not, through the middle clause. 1100
            ' MB used triggers it even with the archive window open, through the last clause.
            If (PMem < 200 Or ((AMem > 100) And ArchivierenFensterGeoeffnet = False) Or AMem > 1024) Then
                'Speicher minimieren
                If DebugInfo Then
                    ' The debug log goes to a new file per event, named after the current time
                    ' down to ten-thousandths of a second, so entries never append to an earlier
                    ' file.
                    File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_RC_Info.log", Format(Now, "g") & vbTab & "RAM-Check: Speicherbedarf minimieren" & vbNewLine)
                End If
                GBFunc.SpeicherbedarfMinimieren()
                ' Below 120 MB free, a second and broader optimisation runs on top of the normal
                ' trimming; 120 to 199 MB free gets only the normal trimming.
                If PMem < 120 Then
                    GBFunc.SystemspeicherOptimierung()
                End If
            End If
            'debug-info aktualisieren
            lbl_Debug_Info.Text = Format(AMem, "###,###,##0") & " MB"
            ' Refresh forces an immediate repaint of the label, because this handler keeps running
            ' without returning to the message loop.
            lbl_Debug_Info.Refresh()


#End Region


#Region "Sessiontemp aufräumen - Strukturkomprimierung"
            ' Each Finished.txt found anywhere below SessionTemp\cb\ marks the folder that
            ' contains it. That whole folder is deleted recursively, and folders without the
            ' marker stay.
            If Directory.Exists(SessionTemp & "cb\") Then
                'Ordner >SessionTemp\cb\???\< nach cb-Ordnern mit Finished.txt absuchen
                Dim ZielDateien As String()
                Dim ZielOrdner As String
                ZielDateien = Nothing
                Try
                    ' If the search throws, ZielDateien stays Nothing and the deletion loop is
                    ' skipped.
                    ZielDateien = Directory.GetFiles(SessionTemp & "cb\", "Finished.txt", SearchOption.AllDirectories)
                Catch ex As Exception

                End Try

                If ZielDateien IsNot Nothing AndAlso ZielDateien.Length > 0 Then
                    For i As Integer = 0 To UBound(ZielDateien)
                        ZielOrdner = GBFF.FolderNameFromFilename(ZielDateien(i))
                        Try
                            ' A folder that cannot be deleted now, for example because it is still
                            ' in use, is skipped. It is tried again on a later tick.
                            Directory.Delete(ZielOrdner, True)
                        Catch ex As Exception

                        End Try
                    Next       'Alle Finished.txt behandelt
                    'Falls der Temporäre Ordner (alle cb-Ordner) leer ist kann er geloescht werden
                    If Directory.GetDirectories(SessionTemp & "cb\").Length = 0 Then
                        Try
                            ' The non-recursive delete only succeeds if cb\ itself holds no files
                            ' either. Otherwise it throws, the error is ignored and the folder
                            ' stays.
                            Directory.Delete(SessionTemp & "cb\", False)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If


            If Directory.Exists(SessionTemp) Then
                'alle temporären kc-Ordner  - {kc*
                Dim KatalogCopy As String()
                KatalogCopy = Nothing
                Try
                    ' Only direct children of SessionTemp whose names begin with "{kc" are
                    ' considered.
                    KatalogCopy = Directory.GetDirectories(SessionTemp, "{kc*", SearchOption.TopDirectoryOnly)
                Catch ex As Exception

                End Try

                If KatalogCopy IsNot Nothing AndAlso KatalogCopy.Length > 0 Then
                    For i As Integer = 0 To UBound(KatalogCopy)
                        ' A {kc folder is removed only when it contains KC.exe and has no
                        ' List.lst. A folder still holding List.lst, or lacking KC.exe, is kept.
                        If File.Exists(KatalogCopy(i) & "\KC.exe") = True And File.Exists(KatalogCopy(i) & "\List.lst") = False Then
                            Try
                                Directory.Delete(KatalogCopy(i), True)
                            Catch ex As Exception

                            End Try
                        End If
                    Next               'Alle Ordner (ohne List.lst) behandelt
                End If
            End If
#End Region

            '########################################################################################
            '# Volltext-Info zum Label hinzuzufügen                                                 #
            '########################################################################################
            If DBInfoAnzeigen = True Then
                Try
                    ' The flag is cleared first, so each text set by the DB-info loop is applied
                    ' once. If applying it fails, it is not retried.
                    DBInfoAnzeigen = False
                    lbl_DBInfo.Text = DBInfoText
                    LabelX18.Text = DBInfoText2                 'Tooltip aktualisieren, mit DB-Infos
                    lbl_DBInfo.Image = My.Resources.Datenbank_16
                    lbl_DBInfo.Visible = True
                    ' RecalcLayout is needed because the label's image and visibility change its
                    ' size inside the status bar.
                    Bar1.RecalcLayout()
                Catch ex As Exception

                End Try
            End If

            '########################################################################################

            tmr_RAMwatch.Interval = 333
            ' The interval is fixed at 333 ms each time the tick re-enables the timer. A pass that
            ' is skipped because loading is incomplete or a shutdown is running leaves the timer
            ' as it was.
            tmr_RAMwatch.Enabled = True
        End If
    End Sub
#End Region

#Region "Form Controls: NavigationPane, div. Events"
    ''' <summary>
    ''' This handler and the NavigationPanePanel handlers below all store the same two values, the
    ''' pane's width and its navigation bar height, in the user settings. Whichever part resizes,
    ''' the settings stay current. The two panel handlers further down check only LoadComplete.
    ''' </summary>
    Private Sub NavigationPane1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavigationPane1.SizeChanged
        If LoadComplete = True And isShuttingDown = False Then
            CUsettings.FMain.NavBarWidth = NavigationPane1.Width
            CUsettings.FMain.NavBarHeight = NavigationPane1.NavigationBarHeight
        End If
    End Sub

    Private Sub NavigationPanePanel1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavigationPanePanel1.SizeChanged
        If LoadComplete = True And isShuttingDown = False Then
            CUsettings.FMain.NavBarWidth = NavigationPane1.Width
            CUsettings.FMain.NavBarHeight = NavigationPane1.NavigationBarHeight
        End If
    End Sub

    Private Sub NavigationPanePanel2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavigationPanePanel2.SizeChanged
        If LoadComplete = True Then
            CUsettings.FMain.NavBarWidth = NavigationPane1.Width
            CUsettings.FMain.NavBarHeight = NavigationPane1.NavigationBarHeight
        End If
    End Sub

    Private Sub NavigationPanePanel3_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavigationPanePanel3.SizeChanged
        If LoadComplete = True Then
            CUsettings.FMain.NavBarWidth = NavigationPane1.Width
            CUsettings.FMain.NavBarHeight = NavigationPane1.NavigationBarHeight
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires when a button is unchecked as well, and that case is ignored here. Only
    ''' the newly checked button records its area (0 = Kategorien, 1 = Filter, 2 = Suchen) and
    ''' switches the ribbon view.
    ''' </summary>
    Private Sub NavBtn_Kategorien_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavBtn_Kategorien.CheckedChanged
        If LoadComplete = True Then
            If NavBtn_Kategorien.Checked = True Then
                CUsettings.FMain.NavBarArea = 0
                setze_KategorienAnsicht()
            End If
        End If
    End Sub

    Private Sub NavBtn_Filter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavBtn_Filter.CheckedChanged
        If LoadComplete = True Then
            If NavBtn_Filter.Checked = True Then
                CUsettings.FMain.NavBarArea = 1
                setze_FilterAnsicht()
            End If
        End If
    End Sub

    Private Sub NavBtn_Suchen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavBtn_Suchen.CheckedChanged
        If LoadComplete = True Then
            ' When VersionOK fails, checking the Kategorien button fires its own CheckedChanged.
            ' That switches to the category view and area 0, so the search view is never shown.
            If VersionOK() Then
                If NavBtn_Suchen.Checked = True Then
                    CUsettings.FMain.NavBarArea = 2
                    setze_SuchenAnsicht()
                End If
            Else
                NavBtn_Kategorien.Checked = True   'Falls Version nicht in ordnung gleich wieder zur Kategorie-Ansicht wechseln
            End If
        End If
    End Sub
#End Region

#Region "Tree_Kategorien - Tree mit Kategorien und Mengenangabe"
    ''' <summary>
    ''' Reloads the disk list for the newly selected category and then updates the enabled state of
    ''' media-related controls such as printing.
    ''' </summary>
    Private Sub Tree_Kategorien_AfterNodeSelect(ByVal sender As Object, ByVal e As DevComponents.AdvTree.AdvTreeNodeEventArgs) Handles Tree_Kategorien.AfterNodeSelect
        'nachdem Klick passiert ist, Disks anzeigen
        Datentraegerliste_Laden(False)   'Wenn Datenträgerliste leer ist, zähler neu starten
        'Drucken-Button aktivieren
        EnableDisableMediaSelection()
    End Sub

    ''' <summary>
    ''' The drop target comes from the current mouse position mapped into the tree's client
    ''' coordinates. The highlight left over from DragOver is cleared whether or not the drop is
    ''' accepted. The drop is handled only while isOnDrag is set and a node lies under the pointer.
    ''' </summary>
    Private Sub Tree_Kategorien_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree_Kategorien.DragDrop
        'Benutzer hat irgendwas in den kategorienbaum abgelegt
        Dim ThisNode As Node = Nothing
        Dim ElementPos As Point = Me.Tree_Kategorien.PointToClient(Control.MousePosition)
        Try
            ThisNode = Me.Tree_Kategorien.GetNodeAt(ElementPos)
        Catch ex As Exception

        End Try
        'Füllfarbe von allen Elementen zurücksetzen
        DragOverStylesReseten()

        'Einträge neu zuordnen, wenn etwas passendes gedroppt wurde
        If isOnDrag = True Then
            If ThisNode IsNot Nothing Then
                Dim NewKateID As String
                NewKateID = ThisNode.Name
                ' The KEINE node stands for "no category" and is stored as an empty KateID. That
                ' is the value the KEINE count in Zaehlen queries for.
                If NewKateID = "KEINE" Then
                    NewKateID = ""
                End If
                'Diskauswahl bestimmen 
                Dim SelectedDiscs As New ArrayList
                Dim KeyList() As String
                ' The dragged data is one text string of DiskIDs separated by "¦". For example
                ' "D1¦D2" gives two updates, one for D1 and one for D2.
                KeyList = Split(e.Data.GetData(DataFormats.Text, True), "¦")
                For i As Integer = 0 To UBound(KeyList)
                    SelectedDiscs.Add(KeyList(i))
                Next
                'Diskgruppe einer Kategirie zuordnen
                For i As Integer = 0 To SelectedDiscs.Count - 1
                    ' Single quotes in both values are doubled before they are placed in the SQL
                    ' literal. For example, the ID A'B becomes 'A''B'.
                    GBDB.Execute("UPDATE DiskList SET KateID='" & Replace(NewKateID, "'", "''") & "' WHERE DiskID='" & Replace(CStr(SelectedDiscs.Item(i)), "'", "''") & "'")
                Next
                'Neu laden
                Datentraegerliste_Laden(False)
                ' Setting JetztZaehlen makes the counting loop recompute the per-category counts
                ' on its next poll, within about 333 ms.
                JetztZaehlen = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every DragOver first resets all node styles and then highlights only the node under the
    ''' pointer, so at most one node is highlighted at a time.
    ''' </summary>
    Private Sub Tree_Kategorien_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree_Kategorien.DragOver
        'Positionsstyle ansteuern

        Dim ThisNode As Node = Nothing
        Dim ElementPos As Point = Me.Tree_Kategorien.PointToClient(Control.MousePosition)
        Try
            ThisNode = Me.Tree_Kategorien.GetNodeAt(ElementPos)
        Catch ex As Exception

        End Try
        If isOnDrag = True Then
            If ThisNode IsNot Nothing Then
                'Alle Füllfarben zurücksetzen
                DragOverStylesReseten()
                'Jetztige Node einfärben (außer bei node ALLE)
                Dim ValidDrop As Boolean = False
                ' ALLE is a view of all disks and not a real category, so it refuses the drop
                ' (Effect None) and keeps no highlight. Every other node, KEINE included, accepts
                ' a Move.
                If ThisNode.Name = "ALLE" Then
                    ValidDrop = False
                    'Node ist die Node "ALLE"
                    e.Effect = DragDropEffects.None
                    ThisNode.Style = Nothing
                Else
                    ValidDrop = True
                    e.Effect = DragDropEffects.Move
                    Dim ElementStyleHightlight As New ElementStyle
                    With ElementStyleHightlight
                        .BackgroundImage = My.Resources.DragDropHighlight
                        .BackgroundImagePosition = eStyleBackgroundImage.Stretch
                        .BorderColor = Color.Navy
                        .BorderWidth = 1
                        .Border = eStyleBorderType.Solid
                        .PaddingBottom = 2
                        .PaddingTop = 1
                    End With
                    ThisNode.Style = ElementStyleHightlight
                End If
            End If
        End If
    End Sub

    Private Sub Tree_Kategorien_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_Kategorien.SizeChanged
        'Width der Spalten neu einstellen
        If isShuttingDown = False Then
            ' Column 0 takes what remains after the scrollbar, a 4 px and a 12 px margin, and the
            ' fixed 50 px column 1. Example: a tree 300 px wide with a 17 px scrollbar gives 300 -
            ' 17 - 4 - 50 - 12 = 217 px.
            Dim ColMengeBreite As Integer = Tree_Kategorien.Width - SystemInformation.VerticalScrollBarWidth - 4 - 50 - 12
            With Tree_Kategorien
                .BeginUpdate()
                .Columns(0).Width.Absolute = ColMengeBreite
                .Columns(1).Width.Absolute = 50
                .EndUpdate()
            End With
        End If
    End Sub
#End Region

#Region "Hilfsprocedures für Navigationswechsel"
    ''' <summary>
    ''' Besides showing the category ribbon bar, this also stores area 0 again, so it can be called
    ''' directly as well as from the navigation buttons.
    ''' </summary>
    Private Sub setze_KategorienAnsicht()
        'Sortierung usw Ribbonelemente ausblenden
        'Kategorie hinzufügen usw Ribbonelemente einblenden
        RibbonBar_Kategorien.Left = 50
        RibbonBar_Kategorien.Visible = True
        CUsettings.FMain.NavBarArea = 0
        RibbonControlMain.RecalcLayout()
    End Sub

    ''' <summary>
    ''' The category ribbon bar is hidden and the layout recalculated before the filter list is
    ''' built.
    ''' </summary>
    Private Sub setze_FilterAnsicht()
        'Kategorie hinzufügen usw Ribbonelemente anblenden
        'Sortierung usw Ribbonelemente einblenden
        'Filterliste erstellen
        RibbonBar_Filter.Left = 50
        RibbonBar_Kategorien.Visible = False
        CUsettings.FMain.NavBarArea = 1
        RibbonControlMain.RecalcLayout()
        FilterlisteErstellen()
    End Sub

    ''' <summary>
    ''' Focusing the search box can fail, for example while the control is not yet visible. That
    ''' failure is ignored, so the view switch still completes.
    ''' </summary>
    Private Sub setze_SuchenAnsicht()
        'Kategorie hinzufügen usw Ribbonelemente anblenden
        'Sortierung usw Ribbonelemente anblenden
        RibbonBar_Kategorien.Visible = False
        CUsettings.FMain.NavBarArea = 2
        RibbonControlMain.RecalcLayout()
        Try
            txt_Benutzersuche.Focus()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Procedures, die den Tree füllen / Listen aktualisieren"
    ''' <summary>
    ''' Rebuilds the whole tree. ALLE comes first and KEINE second, then one node per category
    ''' sorted by Bezeichnung. Each node's Name holds the KategorieID, which the drag-and-drop code,
    ''' FindNodeByName and the count results all key on. istKateLaden is set for as long as the
    ''' rebuild runs.
    ''' </summary>
    Public Sub Kategorien_Laden()
        'treeview mit Kategorien laden und ALLE-Zeile einfügen                  --neue Node / style
        '### Anbindung! Aus Datenbank KEINE Kategorienamen anfügen
        '### Anbindung! Aus Datenbank Kategorien anfügen
        istKateLaden = True
        Dim ES_Name As New ElementStyle
        Dim ES_Anzahl As New ElementStyle
        Dim ES_Italic As New ElementStyle
        With Me.Tree_Kategorien
            .BeginUpdate()
            .Nodes.Clear()              'Alle nodes löschen
            With ES_Anzahl
                .TextAlignment = eStyleTextAlignment.Near
                .TextLineAlignment = eStyleTextAlignment.Near
                .Font = New Font(Tree_Kategorien.Font, FontStyle.Regular)
                .WordWrap = False
            End With
            With ES_Name
                .TextAlignment = eStyleTextAlignment.Near
                .TextLineAlignment = eStyleTextAlignment.Near
                .Font = New Font(Tree_Kategorien.Font, FontStyle.Bold)
                .WordWrap = False
            End With
            With ES_Italic
                .TextAlignment = eStyleTextAlignment.Far
                .TextLineAlignment = eStyleTextAlignment.Near
                .Font = New Font(Tree_Kategorien.Font, FontStyle.Italic)
                .WordWrap = False
            End With


            'Root-nodes erstellen
            Dim RootNode_ALLE As New Node
            With RootNode_ALLE
                .Name = "ALLE"
                .Text = LangTxt(806)
                .Image = My.Resources.Alle_Disks_16
                .DragDropEnabled = False
                .Cells.Add(New Cell)
                .Cells.Add(New Cell)
                ' Cell 0 uses a regular, near-aligned style and cell 1 an italic, far-aligned
                ' style, the same for normal and selected state.
                .Cells.Item(0).StyleNormal = ES_Anzahl
                .Cells.Item(0).StyleSelected = ES_Anzahl
                .Cells.Item(1).StyleNormal = ES_Italic
                .Cells.Item(1).StyleSelected = ES_Italic
                ' ALLE and KEINE are added unconditionally, before the database is read, so they
                ' exist even when the Kategorien table is empty or the query fails.
                .TagString = "*"
                .ContextMenu = Kontext_Kategorien
            End With
            .Nodes.Add(RootNode_ALLE)
            Dim RootNode_KEINE As New Node
            With RootNode_KEINE
                .Name = "KEINE"
                .Text = LangTxt(807)
                .Image = My.Resources.ohne_Kategorie_16
                .DragDropEnabled = False
                .Cells.Add(New Cell)
                .Cells.Add(New Cell)
                .Cells.Item(0).StyleNormal = ES_Anzahl
                .Cells.Item(0).StyleSelected = ES_Anzahl
                .Cells.Item(1).StyleNormal = ES_Italic
                .Cells.Item(1).StyleSelected = ES_Italic
                .TagString = "*"
                .ContextMenu = Kontext_Kategorien
            End With
            .Nodes.Add(RootNode_KEINE)

            'In der Datenbank nach Kategorien suchen und Nodes einfügen
            Dim Kate_ID As String
            Dim Kate_Name As String
            ' Each call opens its own connection from oConnConStr and disposes it in Finally, so
            ' nothing stays open between loads.
            Dim oConnection As New OleDbConnection(oConnConStr)
            Dim Kategorien_Command As New OleDbCommand
            Kategorien_Command.Connection = oConnection
            Dim Kategorien_Reader As OleDbDataReader = Nothing
            Kategorien_Command.CommandText = "SELECT KategorieID, Bezeichnung FROM Kategorien ORDER BY Bezeichnung ASC"

            Try
                oConnection.Open()
                Kategorien_Reader = Kategorien_Command.ExecuteReader()
                Do While Kategorien_Reader.Read    'Alle Sätze durchgehen
                    Kate_ID = Kategorien_Reader.GetString(Kategorien_Reader.GetOrdinal("KategorieID"))
                    ' Bezeichnung goes through Restore_Sonderzeichen before display. Rows with an
                    ' empty ID or an empty restored name are skipped.
                    Kate_Name = Restore_Sonderzeichen(Kategorien_Reader.GetString(Kategorien_Reader.GetOrdinal("Bezeichnung")))
                    If Kate_ID <> "" And Kate_Name <> "" Then
                        Dim KateNode As New Node
                        With KateNode
                            .Name = Kate_ID
                            .Text = Kate_Name
                            .Image = My.Resources.Kategorie_16
                            .DragDropEnabled = False
                            .Cells.Add(New Cell)
                            .Cells.Add(New Cell)
                            .Cells.Item(0).StyleNormal = ES_Anzahl
                            .Cells.Item(0).StyleSelected = ES_Anzahl
                            .Cells.Item(1).StyleNormal = ES_Italic
                            .Cells.Item(1).StyleSelected = ES_Italic
                            .TagString = "*"
                            .ContextMenu = Kontext_Kategorien
                        End With
                        .Nodes.Add(KateNode)
                    End If
                Loop
            Catch
                ' On a database error the tree update is ended and the loading flag cleared before
                ' the exception is rethrown, so the tree is not left frozen in BeginUpdate. ALLE
                ' and KEINE remain.
                .EndUpdate()
                istKateLaden = False
                Throw
            Finally
                If Kategorien_Reader IsNot Nothing Then Kategorien_Reader.Close()
                oConnection.Close()
                oConnection.Dispose()
            End Try

            'Width der Spalten neu einstellen
            Dim ColMengeBreite As Integer = Tree_Kategorien.Width - SystemInformation.VerticalScrollBarWidth - 4 - 50 - 12
            ' The same width formula as in Tree_Kategorien_SizeChanged, applied here because the
            ' columns are rebuilt together with the nodes.
            .Columns(0).Width.Absolute = ColMengeBreite
            .Columns(1).Width.Absolute = 50

            'Letzten kategorie auswählen
            If CUsettings.FMain.LastKate <> "" Then
                Try
                    ' If the saved category no longer exists, the lookup finds nothing or throws.
                    ' That is ignored, and the check below then falls back to the first node.
                    Me.Tree_Kategorien.SelectedNode = Me.Tree_Kategorien.FindNodeByName(CUsettings.FMain.LastKate)
                Catch ex As Exception

                End Try

            End If
            If Me.Tree_Kategorien.SelectedIndex < 0 Then
                ' Index 0 is always the ALLE node, because it is added first.
                Me.Tree_Kategorien.SelectedIndex = 0
            End If
            .EndUpdate()
        End With

        ' Requests a recount only after the tree is complete, so the counting loop's results refer
        ' to the nodes that now exist.
        JetztZaehlen = True
        istKateLaden = False
    End Sub

    ''' <summary>
    ''' Adds one node from the global NeuKateID and NeuKateName without reloading the tree. The node
    ''' is appended at the end, not at its alphabetical place; the next Kategorien_Laden sorts it
    ''' in. Nothing is added if either value is empty.
    ''' </summary>
    Public Sub MainKateAnhaengen()
        'Funktion um nach "neue kategorie anlegen", die neue Kategorie in das Root-Node einzufügen

        Dim ES_Name As New ElementStyle
        ' These two styles give the same look as the nodes from Kategorien_Laden: regular and
        ' near-aligned for cell 0, italic and far-aligned for cell 1.
        With ES_Name
            .TextAlignment = eStyleTextAlignment.Near
            .TextLineAlignment = eStyleTextAlignment.Near
            .Font = New Font(Tree_Kategorien.Font, FontStyle.Regular)
            .WordWrap = False
        End With
        Dim ES_Anzahl As New ElementStyle
        With ES_Anzahl
            .TextAlignment = eStyleTextAlignment.Far
            .TextLineAlignment = eStyleTextAlignment.Near
            .Font = New Font(Tree_Kategorien.Font, FontStyle.Italic)
            .WordWrap = False
        End With

        Dim Kate_ID As String
        Dim Kate_Name As String
        Kate_ID = NeuKateID
        Kate_Name = NeuKateName

        If Kate_ID <> "" And Kate_Name <> "" Then
            Dim KateNode As New Node
            With KateNode
                .Name = Kate_ID
                .Text = Kate_Name
                .Image = My.Resources.Kategorie_16
                .DragDropEnabled = False
                .Cells.Add(New Cell)
                .Cells.Add(New Cell)
                .Cells.Item(0).StyleNormal = ES_Name
                .Cells.Item(0).StyleSelected = ES_Name
                .Cells.Item(1).StyleNormal = ES_Anzahl
                .Cells.Item(1).StyleSelected = ES_Anzahl
                .TagString = "*"
                .ContextMenu = Kontext_Kategorien
            End With
            Tree_Kategorien.Nodes.Add(KateNode)
        End If
    End Sub

    ''' <summary>
    ''' Builds the two status texts and stores them in DBInfoText and DBInfoText2. It is called from
    ''' the DB-info loop, so it touches no controls. The timer tick moves the texts onto the labels.
    ''' DBGetInfoLaeuft stays set while it runs, which keeps the loop from starting it twice.
    ''' </summary>
    Private Sub DBInfoErstellen()
        '### InfoNachricht -ohne DB-Zugriff-  aufbereiten, Volltext
        '- Anzahl Disks, Anzahl Kategorien, Anzahl Dateien, Anzahl Ordner
        'Achtung Funktion ist im Thread!
        DBGetInfoLaeuft = True

        'Anzahl zuerst ermitteln
        Dim ATemp As New ArrayList
        Dim Check_Command As OleDbCommand

        Dim oConnection As New OleDbConnection(oConnConStr)
        Check_Command = New OleDbCommand
        Check_Command.Connection = oConnection

        Dim Check_Reader As OleDbDataReader = Nothing
        ' Collects each distinct DiskID once. Rows whose ID cannot be read as a string are caught
        ' and treated as empty, then skipped like empty IDs.
        Check_Command.CommandText = "SELECT DISTINCT(DiskID) FROM DiskList"
        Try
            oConnection.Open()
            Check_Reader = Check_Command.ExecuteReader()

            Dim ErgID As String
            Do While Check_Reader.Read
                ErgID = ""
                Try
                    ErgID = Check_Reader.GetString(0)
                Catch ex As Exception

                End Try
                If ErgID <> "" Then
                    ATemp.Add(ErgID)
                End If
            Loop

        Catch
            ' The busy flag is cleared before rethrowing, so a later request is not blocked by a
            ' stale flag.
            DBGetInfoLaeuft = False
            Throw
        Finally
            If Check_Reader IsNot Nothing Then Check_Reader.Close()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        'Dateigrößen ermitteln
        Dim DBFullSize As Double = 0

        ' Grundsätzliche DB dazurechnen
        Dim DFI As New FileInfo(AppConnDefault.DBFilename)
        ' The total size starts with the main database file and then adds, for each disk,
        ' whichever of its four per-disk files exist.
        DBFullSize += DFI.Length

        Dim FNam As String
        For i As Integer = 0 To ATemp.Count - 1  'Für jede DB
            ' Each disk's files are named DiskID plus extension in the database folder. Missing
            ' files add nothing. For example, a disk with only a 2 MB .dscdb file adds 2 MB.
            FNam = GlobalSettings.Ordner_Datenbank & ATemp.Item(i)
            If File.Exists(FNam & ".dscdb") Then
                Dim DBFI As New FileInfo(FNam & ".dscdb")
                DBFullSize += DBFI.Length
            End If

            If File.Exists(FNam & ".DSC3extended1") Then
                Dim DBFI1 As New FileInfo(FNam & ".DSC3extended1")
                DBFullSize += DBFI1.Length
            End If

            If File.Exists(FNam & ".DSC3extended2") Then
                Dim DBFI2 As New FileInfo(FNam & ".DSC3extended2")
                DBFullSize += DBFI2.Length
            End If

            If File.Exists(FNam & ".DSC3extended3") Then
                Dim DBFI3 As New FileInfo(FNam & ".DSC3extended3")
                DBFullSize += DBFI3.Length
            End If
        Next

        ' The count is formatted with group separators, and the size goes through
        ' WP.FormatSpeicherplatz. For example, 1234 disks give "1,234 " followed by the
        ' LangTxt(808) text and the formatted size. DBInfoText2 holds the same numbers with markup
        ' for the tooltip.
        DBInfoText = Format(ATemp.Count, "###,###,###,##0") & " " & LangTxt(808) & " " & WP.FormatSpeicherplatz(DBFullSize, "##")
        DBInfoText2 = LangTxt(809) & Format(ATemp.Count, "###,###,###,##0") & LangTxt(810)
        DBInfoText2 += LangTxt(811) & WP.FormatSpeicherplatz(DBFullSize, "##") & "</b><br/>"

        DBGetInfoLaeuft = False
    End Sub

    ''' <summary>
    ''' Runs as an endless polling loop. After a 1.5 s start delay it checks every 333 ms whether
    ''' info was requested and no build is running. It exits only when CancelAllThreads is set,
    ''' which is checked both before and after each sleep.
    ''' </summary>
    Private Sub warten_AufDBInfo()
        'Thread, warten auf WP_Module1.JetztDBInfoErstellen
        Thread.Sleep(1500)

        'Hier ist die Endlosschleife eingebaut
        Do Until False
            If JetztDBInfoErstellen = True And DBGetInfoLaeuft = False Then
                ' The request flag is cleared before the build, so a request made during the build
                ' is kept and handled on the next poll.
                JetztDBInfoErstellen = False

                DBInfoErstellen()
                ' The timer tick reads this flag and moves the texts to the labels on the form's
                ' thread.
                DBInfoAnzeigen = True
            End If
            If CancelAllThreads = True Then Exit Do
            Thread.Sleep(333)
            If CancelAllThreads = True Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Same polling pattern as warten_AufDBInfo, with a 1 s start delay. Each JetztZaehlen request
    ''' leads to at most one Zaehlen run at a time.
    ''' </summary>
    Private Sub Warten_AufZaehlen()
        'Thread, warten auf WP_Module1.JetztZaehlen
        Thread.Sleep(1000)

        'Hier ist die Endlosschleife eingebaut
        Do Until False
            ' ZaehlergebnisseAnzeigen is held False for the whole run. ZaehlErgebnisse is replaced
            ' and filled inside Zaehlen, and the flag is raised only once the list is complete.
            If JetztZaehlen = True And ZaehlenLaeuft = False Then
                ZaehlergebnisseAnzeigen = False     'Sperrung muss erhalten werden
                JetztZaehlen = False           'Verhindert, dass zählen erneut gestartet wird
                Zaehlen()
                ZaehlergebnisseAnzeigen = True
            End If
            If CancelAllThreads = True Then Exit Do
            Thread.Sleep(333)
            If CancelAllThreads = True Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Fills ZaehlErgebnisse in a fixed order: ALLE, then KEINE, then each category from the
    ''' Kategorien table. Each entry has the form "Key¦(count)", where the key matches a node Name
    ''' in the tree. A count of zero gives "Key¦" with nothing after the separator.
    ''' </summary>
    Private Sub Zaehlen()
        ZaehlenLaeuft = True


        'Anzahl je Kategorie bestimmen
        Dim ATemp As New ArrayList
        ' A new list object is assigned before counting starts, so results from the previous run
        ' are dropped and never mixed in.
        ZaehlErgebnisse = New ArrayList

        Dim Total_Command As OleDbCommand
        Dim Anzahl As Double = 0

        Dim oConnection As New OleDbConnection(oConnConStr)
        Total_Command = New OleDbCommand
        Total_Command.Connection = oConnection

        Dim Total_Reader As OleDbDataReader = Nothing
        Try
            oConnection.Open()

            ' Only categories with a non-empty ID and name are counted. This matches the rows
            ' Kategorien_Laden turns into nodes.
            Total_Command.CommandText = "SELECT KategorieID FROM Kategorien WHERE Bezeichnung<>'' AND KategorieID<>''"
            Total_Reader = Total_Command.ExecuteReader()

            Do While Total_Reader.Read
                ATemp.Add(Total_Reader.GetString(Total_Reader.GetOrdinal("KategorieID")))
            Loop
            Total_Reader.Close()

            'Alle discs ermitteln (ALLE)
            Total_Command.CommandText = "SELECT COUNT(DiskID) FROM DiskList"
            Total_Reader = Total_Command.ExecuteReader()
            Total_Reader.Read()
            Anzahl = 0
            Try
                Anzahl = Val(Total_Reader(0))
            Catch ex As Exception

            End Try
            Total_Reader.Close()
            If Anzahl > 0 Then
                ' Example: 1234 disks in DiskList give "ALLE¦(1,234)"; separators depend on the
                ' current culture. An empty table gives "ALLE¦".
                ZaehlErgebnisse.Add("ALLE¦(" & Format(Anzahl, "###,###,###,##0") & ")")
            Else
                ZaehlErgebnisse.Add("ALLE¦")
            End If

            'Alle Disks ermitteln, denen keine Kategorie zugeordnet wurde (KEINE)
            Total_Command.CommandText = "SELECT COUNT(DiskID) FROM DiskList WHERE KateID=''"
            ' Disks with an empty KateID are counted as KEINE. A drop on the KEINE node stores
            ' exactly that empty value.
            Total_Reader = Total_Command.ExecuteReader()
            Total_Reader.Read()
            Anzahl = 0
            Try
                Anzahl = Val(Total_Reader(0))
            Catch ex As Exception

            End Try
            Total_Reader.Close()
            If Anzahl > 0 Then
                ZaehlErgebnisse.Add("KEINE¦(" & Format(Anzahl, "###,###,###,##0") & ")")
            Else
                ZaehlErgebnisse.Add("KEINE¦")
            End If


            'Mengen zu den anderen Kategorien ermitteln
            For i As Integer = 0 To ATemp.Count - 1
                ' One COUNT query per category, reusing the same open connection and command. Each
                ' reader is closed before the next ExecuteReader.
                Total_Command.CommandText = "SELECT COUNT(DiskID) FROM DiskList WHERE KateID='" & Replace(CStr(ATemp.Item(i)), "'", "''") & "'"
                Total_Reader = Total_Command.ExecuteReader()
                Total_Reader.Read()
                Anzahl = 0
                Try
                    Anzahl = Val(Total_Reader(0))
                Catch ex As Exception

                End Try
                Total_Reader.Close()
                If Anzahl > 0 Then
                    ZaehlErgebnisse.Add(ATemp.Item(i) & "¦(" & Format(Anzahl, "###,###,###,##0") & ")")
                Else
                    ZaehlErgebnisse.Add(ATemp.Item(i) & "¦")
                End If
            Next

        Catch
            ZaehlenLaeuft = False
            Throw
        Finally
            If Total_Reader IsNot Nothing Then Total_Reader.Close()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        ' Reached only after success. The Catch above clears the flag on failure, so a single
        ' failed run does not block later counts.
        ZaehlenLaeuft = False
    End Sub

#End Region


End Class
