' Handles the main form's view events: it saves the file grid's column order and widths, builds
' context menus from the selected grid rows, and looks up readable file type names from the
' registry with a cache. It also manages disk tree selection, deletion of disk entries and the
' split between the file list and the preview panel. Layout handlers write into CUsettings, and
' most of them write only when LoadComplete is set and isShuttingDown is clear, so restoring a
' layout at startup does not overwrite saved values. Tree selection empties both grids and then
' acts on how many nodes are selected. Deletion removes tree nodes, database rows and sidecar
' files, then starts an external helper with a list of cache folders.
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports System.Runtime.InteropServices
Imports System.Text
Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    ''' <summary>
    ''' Saves only when AllowChanges is True; the deselect handler turns it off around programmatic
    ''' updates, so only user drags are stored.
    ''' </summary>
    Private Sub Grid_Dateiliste_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles Grid_Dateiliste.AfterDragColumn

        If AllowChanges = True Then
            'Reihenfolge der Spalten ERMITTELN
            Dim strReihenfolge As String
            ' Each column's header user data (row 0) identifies it; seven columns (0 to 6) are
            ' joined with "|", e.g. "A|B|C|D|E|F|G", whatever Cols.Count is.
            strReihenfolge = Grid_Dateiliste.GetUserData(0, 0)



            For x = 1 To 6
                strReihenfolge = strReihenfolge + ("|" + Grid_Dateiliste.GetUserData(0, x))
            Next
            ' Damit die Spaltenreihenfolge netzwerkweit identisch ist
            CUsettings.SpaltenSet.SpaltenOrder = strReihenfolge
            ' The order is saved right after every drag, not when the form closes.
            WP.Save_CU_Settings("")

        End If

    End Sub
    ''' <summary>
    ''' Every column is clamped to 20 to 800 pixels and its width is stored by index in
    ''' SpaltenSet.Breite, e.g. a column dragged to 5 px is stored as 20 and one dragged to 1200 px
    ''' as 800.
    ''' </summary>
    Private Sub Grid_Dateiliste_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grid_Dateiliste.AfterResizeColumn

        If AllowChanges = True Then
            For x = 0 To Grid_Dateiliste.Cols.Count - 1

                If Grid_Dateiliste.Cols(x).Width < 20 Then
                    Grid_Dateiliste.Cols(x).Width = 20
                End If

                If Grid_Dateiliste.Cols(x).Width > 800 Then
                    Grid_Dateiliste.Cols(x).Width = 800
                End If
                CUsettings.SpaltenSet.Breite(x) = Grid_Dateiliste.Cols(x).Width

            Next
            ' BeginUpdate/EndUpdate stop repainting while row heights are recalculated, since
            ' narrower columns can wrap text onto more lines.
            Grid_Dateiliste.BeginUpdate()
            Grid_Dateiliste.AutoSizeRows()
            Grid_Dateiliste.EndUpdate()
            WP.Save_CU_Settings("")
        End If
    End Sub
    ''' <summary>
    ''' A right-click on the header row (0) opens the column menu; otherwise the selected rows are
    ''' sorted into the form-level folder and file lists that the context menu actions then use.
    ''' </summary>
    Private Sub Grid_Dateiliste_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid_Dateiliste.MouseUp
        If (e.Button And Windows.Forms.MouseButtons.Right) = Windows.Forms.MouseButtons.Right Then
            Dim intRow As Integer = -1
            ' If MouseRow throws, intRow stays -1: the lists are reset but neither branch opens a
            ' menu.
            Try
                intRow = Grid_Dateiliste.MouseRow
            Catch ex As Exception

            End Try

            If intRow = 0 Then
                mnu_Spalten.Popup(MousePosition)
            Else

                'In der ArrayList werden alle Ordner gesammelt welche gelöscht werden sollen
                ArrDelFolderList = New ArrayList

                'In der ArrayList werden alle Dateien gesammelt welche gelöscht werden sollen
                ArrDelFileList = New ArrayList

                If intRow > 0 Then


                    ' Starts at 1 to skip the header and takes every selected row, so the menu
                    ' acts on the whole selection and not only on the clicked row.
                    For x = 1 To Grid_Dateiliste.Rows.Count - 1
                        ' Ermitteln ob die Zeile selektiert ist
                        If Grid_Dateiliste.Rows(x).Selected Then
                            Dim NameFVI As String = Grid_Dateiliste.GetUserData(x, getColNoFromName("NAME_0"))


                            ' Folder rows carry user data starting with "FOLDER_"; values of seven
                            ' characters or fewer, including exactly "FOLDER_", go to the file
                            ' branch.
                            If Len(NameFVI) > 7 Then
                                If Strings.Left(NameFVI, 7) = "FOLDER_" Then

                                    ' After the prefix is removed, everything up to and including
                                    ' the first "}" is the ID. Replace swaps every occurrence of
                                    ' it for "\", e.g. "{abc}Docs" gives ID "{abc}" and path
                                    ' "\Docs". With no "}" the ID is empty and the path is
                                    ' unchanged.
                                    NameFVI = Strings.Right(NameFVI, Len(NameFVI) - 7)

                                    Dim idxEndGuid As Integer = InStr(NameFVI, "}")
                                    Dim OldGUIDString As String = Strings.Left(NameFVI, idxEndGuid)

                                    Dim NewNamefvi As String = Replace(NameFVI, OldGUIDString, "\")


                                    ' Folder entries are stored as ID ¦ path ¦ displayed name,
                                    ' split on the "¦" character.
                                    Dim DRInfoFile As String = Grid_Dateiliste.GetData(x, getColNoFromName("NAME_0"))

                                    'hier sammel ich alle zu löschendes ordner in einer ARRAYLIST

                                    ArrDelFolderList.Add(OldGUIDString & "¦" & NewNamefvi & "¦" & DRInfoFile)

                                End If
                            Else
                                'ARRAYLIST NAMENLISTE
                                'hier sammel ich alle zu löschenden Dateien in einer ARRAYLIST



                                If NameFVI <> "" Then
                                    ' File entries are stored as disk tag ¦ raw user data ¦
                                    ' displayed name; rows with empty user data are skipped.
                                    ArrDelFileList.Add(Panel_Datentraegerbezeichnung.Tag + "¦" + NameFVI + "¦" + Grid_Dateiliste.GetData(x, getColNoFromName("NAME_0")))
                                End If


                            End If


                        End If

                    Next

                    ' Folders only opens the folder menu and files only opens the file menu, each
                    ' showing its "open" button only for exactly one item. A mix opens the
                    ' combined menu, and no selected rows opens nothing.
                    If ArrDelFolderList.Count > 0 And ArrDelFileList.Count = 0 Then

                        btn_OrdnerOeffnen.Visible = ArrDelFolderList.Count = 1
                        Kontext_OrdnerListe.Popup(MousePosition)

                    ElseIf ArrDelFolderList.Count = 0 And ArrDelFileList.Count > 0 Then
                        btn_DateiOeffnen.Visible = ArrDelFileList.Count = 1
                        Kontext_Dateiliste.Popup(MousePosition)

                    ElseIf ArrDelFolderList.Count > 0 And ArrDelFileList.Count > 0 Then

                        Kontext_OrdnerDateien.Popup(MousePosition)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the default value of "." &amp; Ext under HKEY_CLASSES_ROOT to get the class name, then
    ''' that class's default value to get the readable type. Results, empty ones included, are
    ''' cached so each extension is queried once; the lookup is case-sensitive.
    ''' </summary>
    Public Function KlartextTypVonExtension(ByVal Ext As String)


        Dim Index As Integer
        Dim Klartex_Typ As String = ""

        'prüfen ob dieses muster schon geprüft wurde
        Index = ArrExt.IndexOf(Ext)
        If Index < 0 Then
            'Klartext Herausfinden
            Klartex_Typ = GB_Helper.GBReg.ReadString(GB_Helper.HKey.HKClassesRoot, "." & Ext, "", "")


            ' The second lookup runs only if the first found a class name; otherwise an empty
            ' string is cached.
            If Klartex_Typ <> "" Then
                Klartex_Typ = GB_Helper.GBReg.ReadString(GB_Helper.HKey.HKClassesRoot, Klartex_Typ, "", "")

            End If

            ' ArrExt and ArrKlartextExt are parallel lists; both Adds must stay together so that
            ' the same index links an extension to its text.
            ArrExt.Add(Ext)
            ArrKlartextExt.Add(Klartex_Typ)
        Else
            Klartex_Typ = ArrKlartextExt.Item(Index)

        End If


        Return Klartex_Typ
    End Function
    ''' <summary>
    ''' A first child named "LADEN" is a placeholder that OrdnerlisteTreeLaden replaces with the
    ''' real folders; nodes already loaded are filtered again only when the file filter is on.
    ''' </summary>
    Private Sub Tree_Datentraeger_AfterExpand(ByVal sender As Object, ByVal e As DevComponents.AdvTree.AdvTreeNodeEventArgs) Handles Tree_Datentraeger.AfterExpand

        If e.Node.Nodes.Count > 0 Then
            If e.Node.Nodes(0).Name = "LADEN" Then
                OrdnerlisteTreeLaden(e.Node)
            ElseIf btn_DateiFilterAnAus.Checked Then
                NodeFiltern(e.Node)
            End If
        End If


    End Sub
    ''' <summary>
    ''' The tree panel width is stored only after loading, before shutdown and while AllowChanges is
    ''' set.
    ''' </summary>
    Private Sub Panel_Datentraeger_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Datentraeger.SizeChanged
        If LoadComplete = True And isShuttingDown = False Then
            If AllowChanges = True Then
                CUsettings.FMain.DatentraegerWidth = Me.Panel_Datentraeger.Width
            End If

        End If
    End Sub
    ''' <summary>
    ''' For each disk ID this records its cache folder, removes the tree node, deletes its DiskList
    ''' row and deletes four sidecar files. It then unpacks a helper into a new temp folder, writes
    ''' the folder list there and starts the helper. Each step has its own empty catch, so a missing
    ''' node or file does not stop the rest.
    ''' </summary>
    Private Sub DatentraegerLoeschen(ByVal ArrIDs As ArrayList)

        lbl_Progress.Text = "Löschen..."
        lbl_Progress.Visible = True
        ProgressBarItem1.Value = 0
        ProgressBarItem1.Visible = True
        Bar1.RecalcLayout()
        ' DoEvents lets the progress label and bar paint before the loop holds the UI thread.
        My.Application.DoEvents()


        ' Alles abspeichern was sonst nicht mehr passt.
        ' Laufwerk suchen und löschen.
        Dim listinhalt As String = ""

        'hier alle vorhandenen Ordner untersuchen.
        For x As Integer = 0 To ArrIDs.Count - 1


            ' Builds a list with a "|" after each path, e.g. two IDs give
            ' "<Cache>Media\{a}\|<Cache>Media\{b}\|".
            listinhalt = listinhalt & CacheOrdner & "Media\" & ArrIDs(x).ToString & "\|"

            'Löschen. anzeigen
            ProgressBarItem1.Value = (x / ArrIDs.Count) * 100
            ' Progress is set from x/Count before each item, e.g. 0, 33 and 67 for three IDs, so
            ' the bar never shows 100 inside the loop. Remove is wrapped in case no node with that
            ' name is found.
            Try
                'funzt nicht Treeauswahl löschen
                Tree_Datentraeger.Nodes.Remove(Tree_Datentraeger.FindNodeByName(ArrIDs(x)))
            Catch ex As Exception

            End Try


            'DB
            GB_Helper.GBDB.Execute("DELETE * FROM DiskList WHERE DiskID='" + Replace(CStr(ArrIDs(x)), "'", "''") + "'")

            'Drinfo Extended DB löschen
            Try
                ' Sidecar files are named after the ID plus an extension in the database folder;
                ' each delete stands alone so one failure does not skip the others.
                File.Delete(GlobalSettings.Ordner_Datenbank + ArrIDs(x) + ".DSC3extended1")
            Catch ex As Exception

            End Try

            Try
                File.Delete(GlobalSettings.Ordner_Datenbank + ArrIDs(x) + ".DSC3extended2")
            Catch ex As Exception

            End Try

            Try
                File.Delete(GlobalSettings.Ordner_Datenbank + ArrIDs(x) + ".DSC3extended3")
            Catch ex As Exception

            End Try
            Try
                File.Delete(GlobalSettings.Ordner_Datenbank + ArrIDs(x) + ".dscdb")
            Catch ex As Exception

            End Try


        Next


        ' Löschlog
        Dim strPfad As String = GB_Helper.SessionTemp & "{kc" & System.Guid.NewGuid.ToString & "}" & "\"
        ' A new GUID in the folder name keeps each deletion run in its own folder under
        ' SessionTemp.
        GB_Helper.GBFF.MakeDir(strPfad)

        ' Extraction happens only if the archive exists; without it the later Process.Start is
        ' still attempted and any error is swallowed.
        If File.Exists(GB_Helper.Arbeitspfad & "Tools3.cto") Then
            Xceed.Zip.Licenser.LicenseKey = "XCEED-ZIP-LICENSE-KEY"
            'LÖSCHPROGRAMM Kopieren... Mit Zip geschichte.
            Dim zip As Xceed.Zip.ZipArchive = New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GB_Helper.Arbeitspfad & "Tools3.cto"))
            With zip
                ' The archive is read between BeginUpdate and EndUpdate, and entries are decrypted
                ' with the default password as they are copied.
                .BeginUpdate()
                .DefaultDecryptionPassword = "ZIP-PASSWORD"

                Dim files As Xceed.FileSystem.AbstractFile() = zip.GetFiles(True, "*.*")
                'Alle Datein im ZIP-File extrahieren.
                For x = 0 To UBound(files)
                    Try
                        ' Each entry is copied directly into strPfad and overwrites any file
                        ' already there; failures are ignored entry by entry.
                        files(x).CopyTo(New Xceed.FileSystem.DiskFolder(strPfad), True)
                    Catch ex As Exception

                    End Try
                Next
                .EndUpdate()

            End With
        End If


        Try
            ' Written as UTF-16 so paths with non-ASCII characters are kept as they are.
            File.WriteAllText(strPfad & "List.lst", listinhalt, System.Text.Encoding.Unicode)
        Catch ex As Exception

        End Try

        Try
            ' Process.Start does not wait, so the helper may still be running when the flags below
            ' are set.
            Process.Start(strPfad & "KC.exe")
        Catch ex As Exception

        End Try

        lbl_Progress.Visible = False
        ProgressBarItem1.Visible = False
        Bar1.RecalcLayout()

        ' Two flags are raised once deletion has been handed off; this method only sets them.
        JetztZaehlen = True
        JetztDBInfoErstellen = True

    End Sub
    ''' <summary>
    ''' Acts only in category view. Node names carry the disk ID up to the first "}"; it is trimmed,
    ''' lowercased and deduplicated, so several selected folders of one disk give one ID, and names
    ''' without "}" are ignored.
    ''' </summary>
    Private Sub btn_DTLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DTLoeschen.Click
        If NavBtn_Kategorien.Checked Then
            ' Liste erzeugen, alle Datentraeger Löschen
            Dim ArrDatentraegerLoeschen As New ArrayList

            ' Löschen.
            For x As Integer = 0 To Tree_Datentraeger.SelectedNodes.Count - 1
                Dim iWP As Integer = InStr(Tree_Datentraeger.SelectedNodes.Item(x).Name, "}")



                If iWP > 0 Then

                    Dim stri As String = Trim(LCase(Strings.Left(Tree_Datentraeger.SelectedNodes.Item(x).Name, iWP)))
                    If Not ArrDatentraegerLoeschen.Contains(stri) Then

                        ArrDatentraegerLoeschen.Add(stri)
                    End If

                End If

            Next
            ' Rückfrage MSG
            Dim Entscheidung As MsgBoxResult = MsgBoxResult.No
            ' One disk uses one question text; several use a text with the count, e.g. 1234
            ' formatted as "1,234". With zero IDs the answer stays No and nothing is deleted.
            If ArrDatentraegerLoeschen.Count = 1 Then
                Entscheidung = GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(829), GB_Helper.LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
            ElseIf ArrDatentraegerLoeschen.Count > 0 Then
                Entscheidung = GB_Helper.GBFunc.GBmsg(GB_Helper.LangTxt(831) & " " & Format(ArrDatentraegerLoeschen.Count, "###,###,###,##0") & " " & GB_Helper.LangTxt(832), GB_Helper.LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
            End If

            ' Selection is cleared and the detail view reset before deletion, so the panels no
            ' longer show the disks about to be removed.
            If Entscheidung = MsgBoxResult.Yes Then
                Try
                    Tree_Datentraeger.SelectedNodes.Clear()
                Catch ex As Exception

                End Try

                KeinDatentraegerMarkiert()

                DatentraegerLoeschen(ArrDatentraegerLoeschen)


            End If

        End If

    End Sub

    ''' <summary>
    ''' Stacked layout: the file panel docks at the top with the saved height, or 30% of the form
    ''' height if none is saved (0), e.g. 800 gives 240.
    ''' </summary>
    Private Sub btn_Untereinander_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Untereinander.CheckedChanged
        If btn_Untereinander.Checked Then


            Panel_DateienOrdner.Dock = System.Windows.Forms.DockStyle.Top
            'Vorschaugröße wiederherstellen
            If CUsettings.FMain.DateiviewHeight = 0 Then
                Panel_DateienOrdner.Height = Me.Height * 0.3
            Else
                Panel_DateienOrdner.Height = CUsettings.FMain.DateiviewHeight
            End If

            Me.ExpandableSplitter_DateienVorschau.Visible = True
            Me.ExpandableSplitter_DateienVorschau.Dock = DockStyle.Top
            Me.Panel_Vorschau.Visible = True

            ' BringToFront order matters: WinForms docks controls from back to front in the
            ' z-order, so the splitter sits below the file panel and the preview fills what is
            ' left.
            Me.ExpandableSplitter_DateienVorschau.BringToFront()
            Me.Panel_Vorschau.BringToFront()
            Me.Panel_Vorschau.Dock = DockStyle.Fill

            ' VorschauPos is 0 for stacked, 1 for side by side and 2 for no preview; it is written
            ' only after loading, so applying it at startup does not rewrite it.
            If LoadComplete = True Then
                CUsettings.FMain.VorschauPos = 0
            End If

            VorschaugroesseBegrenzen()
        End If

    End Sub

    Private Sub btn_Nebeneinander_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Nebeneinander.CheckedChanged

        If btn_Nebeneinander.Checked Then

            Panel_DateienOrdner.Dock = System.Windows.Forms.DockStyle.Left
            'Vorschaugröße wiederherstellen
            If CUsettings.FMain.DateiviewWidth = 0 Then
                ' Default width is half of Table_DRInfo's width, e.g. 900 gives 450.
                Panel_DateienOrdner.Width = Table_DRInfo.Width * 0.5
            Else
                Panel_DateienOrdner.Width = CUsettings.FMain.DateiviewWidth
            End If
            Me.ExpandableSplitter_DateienVorschau.Visible = True
            Me.Panel_Vorschau.Visible = True
            Me.ExpandableSplitter_DateienVorschau.Dock = DockStyle.Left
            Me.ExpandableSplitter_DateienVorschau.BringToFront()
            Me.Panel_Vorschau.BringToFront()
            Me.Panel_Vorschau.Dock = DockStyle.Fill

            If LoadComplete = True Then
                CUsettings.FMain.VorschauPos = 1
            End If

            VorschaugroesseBegrenzen()
        End If

    End Sub

    ''' <summary>
    ''' Hides the splitter and preview and lets the file panel fill the area; saved sizes are left
    ''' for when a preview layout is chosen again.
    ''' </summary>
    Private Sub btn_KeineVorschau_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KeineVorschau.CheckedChanged
        If btn_KeineVorschau.Checked Then
            Me.ExpandableSplitter_DateienVorschau.Visible = False
            Me.Panel_Vorschau.Visible = False

            Panel_DateienOrdner.Dock = DockStyle.Fill

            If LoadComplete = True Then
                CUsettings.FMain.VorschauPos = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps at least the preview's MinimumSize visible. Stacked: with Bar1.Top 700 and a minimum
    ''' height of 150, the preview top is capped at 550, and a file panel starting at 100 with a 4
    ''' px splitter gets height 446.
    ''' </summary>
    Private Sub VorschaugroesseBegrenzen()
        If isShuttingDown = False Then
            If btn_Untereinander.Checked Then
                'begrenzung einziehen 
                If Me.Panel_Vorschau.Top > Bar1.Top - Panel_Vorschau.MinimumSize.Height Then
                    Panel_Vorschau.Top = Bar1.Top - Panel_Vorschau.MinimumSize.Height
                    Panel_DateienOrdner.Height = Panel_Vorschau.Top - ExpandableSplitter_DateienVorschau.Height - Panel_DateienOrdner.Top
                End If
            ElseIf btn_Nebeneinander.Checked Then
                'begrenzung einziehen 
                If Me.Panel_Vorschau.Left + Panel_Vorschau.MinimumSize.Width > Me.Width - (Windows.Forms.SystemInformation.Border3DSize.Width * 7) Then
                    Panel_Vorschau.Left = (Me.Width - (Windows.Forms.SystemInformation.Border3DSize.Width * 7)) - Panel_Vorschau.MinimumSize.Width
                    Panel_DateienOrdner.Width = Panel_Vorschau.Left - ExpandableSplitter_DateienVorschau.Width - Panel_DateienOrdner.Left
                End If
            End If
        End If
    End Sub

    Private Sub Panel_Vorschau_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Vorschau.LocationChanged
        VorschaugroesseBegrenzen()
    End Sub

    Private Sub Panel_Vorschau_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Vorschau.SizeChanged
        ' A resize both re-checks the limit and saves the split; a move only re-checks.
        VorschaugroesseBegrenzen()
        AnzeigeAufteilungSpeichern()
    End Sub

    Private Sub btn_VorschauSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_VorschauSchliessen.Click
        btn_KeineVorschau.Checked = True
    End Sub

    Private Sub Panel_DateienOrdner_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_DateienOrdner.SizeChanged
        If LoadComplete = True Then
            AnzeigeAufteilungSpeichern()
        End If
    End Sub

    ''' <summary>
    ''' Panel2's height is always saved; the file panel's height or width is saved only in the
    ''' matching layout, and nothing for no preview.
    ''' </summary>
    Private Sub AnzeigeAufteilungSpeichern()

        If LoadComplete = True And isShuttingDown = False Then

            CUsettings.FMain.DriveinfoHeight = Panel2.Height

            If Not btn_KeineVorschau.Checked Then
                If btn_Untereinander.Checked Then
                    CUsettings.FMain.DateiviewHeight = Panel_DateienOrdner.Height
                Else
                    CUsettings.FMain.DateiviewWidth = Panel_DateienOrdner.Width
                End If
            End If
        End If
    End Sub

    Private Sub Tree_Datentraeger_AfterNodeDeselect(ByVal sender As Object, ByVal e As DevComponents.AdvTree.AdvTreeNodeEventArgs) Handles Tree_Datentraeger.AfterNodeDeselect
        ' AllowChanges is off during the refresh, so grid column events it triggers do not write
        ' settings.
        AllowChanges = False
        EnableDisableMediaSelection()
        AllowChanges = True
    End Sub

    ''' <summary>
    ''' Deferred selection: once neither the category nor the disk list is loading, the timer stops
    ''' and the current node is assigned again, so the tree goes through selection a second time.
    ''' </summary>
    Private Sub tmr_DRVLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_DRVLoad.Tick
        If istKateLaden = False And DatentraegListeWirdGeladen = False Then
            tmr_DRVLoad.Enabled = False
            Try
                Tree_Datentraeger.SelectedNode = Tree_Datentraeger.SelectedNode
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Tree_Datentraeger_AfterNodeSelect(ByVal sender As Object, ByVal e As DevComponents.AdvTree.AdvTreeNodeEventArgs) Handles Tree_Datentraeger.AfterNodeSelect
        ' While a list is loading, selection is only put off to the timer instead of being handled
        ' now.
        If istKateLaden Or DatentraegListeWirdGeladen = True Then
            tmr_DRVLoad.Enabled = True
            Exit Sub
        End If
        If isShuttingDown = False Then

            If e.Node.Nodes.Count > 0 Then
                If e.Node.Nodes(0).Name = "LADEN" Then
                    OrdnerlisteTreeLaden(e.Node)
                End If
            End If
            With Grid_Dateiliste
                .BeginUpdate()
                ' The file grid goes to 0 rows while the audio grid keeps 1 row, its header,
                ' before the new selection fills them.
                .Rows.Count = 0
                .Clear()
                .EndUpdate()
            End With
            With Grid_AudioTracks
                .BeginUpdate()
                .Rows.Count = 1
                .Clear()
                .EndUpdate()
            End With

            ' Only a single selection loads the file and folder list; none or several switch to
            ' their own summary states.
            Select Case Tree_Datentraeger.SelectedNodes.Count
                Case 0
                    KeinDatentraegerMarkiert()
                Case 1
                    EinfachDatentraegerMarkierung()
                    DateiUndOrdnerListeLaden()
                Case Else
                    MehrfachDatentraegerMarkierung()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Puts the disk detail area into its empty state: it clears texts, disables editing, blanks
    ''' the previews, hides the detail tables and grids and shows the archive info panel. It runs
    ''' when nothing is selected and before deletion.
    ''' </summary>
    Private Sub KeinDatentraegerMarkiert()
        If isShuttingDown = False Then

            btn_AutoSizeCols2.Enabled = False
            Panel_Datentraegerbezeichnung.Text = ""
            Panel_Datentraegerbezeichnung.Tag = ""
            lbl_DRInfo.Text = ""
            Try
                ' Setting the resource image is wrapped so a failure does not stop the rest of the
                ' reset.
                Image_Datentraeger.Image = My.Resources.Blank_16
            Catch ex As Exception

            End Try

            txt_Aufbewahrungsort.Text = ""
            txt_Bezeichnung.Text = ""
            txt_Datentraegernotiz.Text = ""
            txt_DatentraegerNr.Text = ""


            txt_Aufbewahrungsort.Enabled = False
            txt_Bezeichnung.Enabled = False
            txt_Datentraegernotiz.Enabled = False
            txt_DatentraegerNr.Enabled = False

            TabControl_Preview.SelectedTab = TabItem_Nix

            With Grid_Dateiliste
                .Rows.Count = 0
                .Clear()
            End With

            Try
                PictureBox_Preview.Image = My.Resources.Blank_16
            Catch ex As Exception

            End Try
            TextBox_Preview.Text = ""
            With TextControl_Preview
                .ResetContents()
                .Text = ""
            End With
            With Grid_Preview
                .Rows.Count = 0
                .Clear()
            End With

            txt_AudioCD_Album.Text = ""
            txt_AudioCD_Aufbewort.Text = ""
            txt_AudioCD_Genre.Text = ""
            txt_AudioCD_Interpret.Text = ""
            txt_AudioCD_Jahr.Text = ""
            txt_AudioCD_Notiz.Text = ""
            txt_AudioCD_Nummer.Text = ""
            ' Disk commands are disabled because no disk is selected; the delete button would find
            ' no node IDs in any case.
            btn_DTLoeschen.Enabled = False
            mnu_DTLoeschen.Enabled = False
            Mnu_DrInfo.Enabled = False
            mnu_DriveIcon.Enabled = False
            btn_RefreshThisTree.Enabled = False


            Try
                Table_AudioInfo.Visible = False
                Table_DRInfo.Visible = False
                Bar3.Visible = False
            Catch ex As Exception

            End Try

            Try
                Panel_Mehrfachmarkierung.Visible = False
                Grid_AudioTracks.Visible = False
                Grid_Dateiliste.Visible = False
                ExpandableSplitter3.Visible = False
                ' The archive info panel is the only content panel left visible in this state.
                Panel_ArchivInfo.Visible = True
                btn_DriveIcon.Enabled = False


            Catch ex As Exception

            End Try
        End If

    End Sub

End Class
