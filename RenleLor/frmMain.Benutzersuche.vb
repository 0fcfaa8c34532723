' Runs the user's free-text search over the catalogued disks and fills Tree_Suchergebnis with one
' root node per disk and one child node per matching field. Benutzersuche first locks the window,
' stores the chosen search options in CUsettings and saves them, and reads every disk ID from the
' DiskList table of the main database. It then queries DiskList for disk-level hits. For every
' disk that has a .dscdb file, it searches the cached Folder.lst, the DiskFiles table and the
' OrdnerNotizen table of that disk's own database. Shared lists of disk IDs, folder paths and file
' keys keep nodes from being added twice, and disk nodes left without children are removed before
' the tree is sorted.
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Windows
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports DevComponents.AdvTree
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Globalization
Imports Xceed.Zip.ZipArchive
Imports Xceed.Zip
Imports Xceed.Zip.Filters.FileFilters
Imports AudioDjStudio
Imports System.Web
Imports DevComponents.DotNetBar.Controls
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits Office2007RibbonForm

#Region "Private Functions Suche"

    ''' <summary>
    ''' All work runs on the UI thread and calls DoEvents to repaint, so the ribbon, panels,
    ''' splitters, navigation buttons, search panels and control box are disabled first, which keeps
    ''' clicks from reaching them meanwhile. The outer Finally turns every one of them back on, even
    ''' when the search throws. There is no Catch, so a database or file error leaves this method
    ''' after the UI is restored, and the result tree keeps whatever was added until then.
    ''' </summary>
    Private Sub Benutzersuche()
        RibbonControlMain.Enabled = False
        Panel_Datentraeger.Enabled = False
        Panel_DateienOrdner.Enabled = False
        Panel_Vorschau.Enabled = False
        ExpandableSplitter1.Enabled = False
        ExpandableSplitter2.Enabled = False
        ExpandableSplitter3.Enabled = False
        ExpandableSplitter_DateienVorschau.Enabled = False

        NavBtn_Kategorien.Enabled = False
        NavBtn_Filter.Enabled = False
        NavBtn_Suchen.Enabled = False

        ExpandablePanel_Suchoptionen.Enabled = False
        Panel_Suchergebnis.Enabled = False

        ' Hiding the control box keeps the form from being closed through its title-bar buttons
        ' while the search runs.
        Me.ControlBox = False

        Try

            Cursor = Cursors.WaitCursor
            ' Lets the wait cursor appear before the long-running work starts.
            My.Application.DoEvents()

            WP.CheckAddAutoComplete(txt_Benutzersuche)

            ' Results of the previous search are removed before any new node is added.
            With Tree_Suchergebnis
                .BeginUpdate()
                .Nodes.Clear()

                Dim DiskNameStyle As New DevComponents.DotNetBar.ElementStyle()
                With DiskNameStyle
                    .TextAlignment = eStyleTextAlignment.Near
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New System.Drawing.Font(Tree_Kategorien.Font, FontStyle.Regular)
                    .WordWrap = False
                End With
                Dim TreeNodeStyleLevel2 As New DevComponents.DotNetBar.ElementStyle()
                With TreeNodeStyleLevel2
                    .TextAlignment = eStyleTextAlignment.Near
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New System.Drawing.Font(Tree_Kategorien.Font, FontStyle.Bold)
                    .WordWrap = False
                End With
                Dim TreeNodeStyleInfo As New DevComponents.DotNetBar.ElementStyle()
                With TreeNodeStyleInfo
                    .TextAlignment = eStyleTextAlignment.Far
                    .TextLineAlignment = eStyleTextAlignment.Near
                    .Font = New System.Drawing.Font(Tree_Kategorien.Font, FontStyle.Italic)
                    .WordWrap = False
                End With
                .EndUpdate()
            End With

            ' The progress picture is loaded from SessionTemp and takes the place of the search
            ' text box while the search runs. The outer Finally hides it, shows the text box again
            ' and deletes SuchProgress.png.
            SuchProgBack()

            pic_Progress_Suche.Load(SessionTemp & "SuchProgress.png")
            txt_Benutzersuche.Visible = False
            pic_Progress_Suche.Dock = DockStyle.Fill
            pic_Progress_Suche.Visible = True
            ' Gives the swapped-in progress picture a chance to paint before the database work
            ' blocks the thread.
            My.Application.DoEvents()
            '-------------------------------------------------------------------------------------
            CUsettings.Suchen.NichtAlleSpalten = Me.chk_Suchen_NurSpalten.Checked
            ' The checkbox states are copied into CUsettings.Suchen and saved before the search
            ' starts, so they are kept even if the search fails. NichtDokVorschauen and
            ' NichtGanzesWort are stored inverted: a ticked box stores False. NichtAlleSpalten
            ' takes the NurSpalten box as it is.
            CUsettings.Suchen.NichtDokVorschauen = Not Me.chk_Suchen_Dokumentvorschauen.Checked
            CUsettings.Suchen.NichtGanzesWort = Not Me.chk_Suchen_GanzesWort.Checked

            CUsettings.Suchen.Spalte_Album = Me.chk_Suchen_Spalte_Album.Checked
            CUsettings.Suchen.Spalte_AufbewOrt = Me.chk_Suchen_Spalte_AufbewOrt.Checked
            CUsettings.Suchen.Spalte_Bezeichnung = Me.chk_Suchen_Spalte_Bez.Checked
            CUsettings.Suchen.Spalte_DateienOrdner = Me.chk_Suchen_Spalte_DateienOrdner.Checked
            CUsettings.Suchen.Spalte_Interpret = Me.chk_Suchen_Spalte_Interpret.Checked
            CUsettings.Suchen.Spalte_Notiz = Me.chk_Suchen_Spalte_Notiz.Checked
            CUsettings.Suchen.Spalte_Nummer = Me.chk_Suchen_Spalte_Nummer.Checked
            CUsettings.Suchen.Spalte_OrdnerNotiz = Me.chk_Suchen_Spalte_Notizen.Checked
            CUsettings.Suchen.Spalte_Titel = Me.chk_Suchen_Spalte_Titel.Checked
            CUsettings.Suchen.Spalte_ID3Tags = Me.chk_Suchen_Spalte_ID3Tag.Checked

            ' SuchoptCollapsed is True when the options panel is collapsed at the moment of
            ' searching.
            CUsettings.Suchen.SuchoptCollapsed = Not Me.ExpandablePanel_Suchoptionen.Expanded
            WP.Save_CU_Settings("")
            '-------------------------------------------------------------------------------------
            Dim oAL_DiskIDs As New ArrayList
            ' oAL_DiskIDs receives every disk ID from DiskList and drives the per-disk loop below.
            ' oAL_DiskRootNodes records the disk IDs that already own a root node in the result
            ' tree, so each disk gets exactly one root node, no matter which of the searches finds
            ' it first.
            Dim oAL_DiskRootNodes As New ArrayList

            ' This connection goes to the main database given by oConnConStr and is used only for
            ' the two DiskList queries. Each disk's file data is read later through a connection
            ' of its own.
            Dim con As OleDbConnection = New OleDbConnection(oConnConStr)
            Dim cmd As OleDbCommand = New OleDbCommand
            Dim reader As OleDbDataReader = Nothing

            cmd.Connection = con

            'Temp.mdb -> DiskListe und DirList-Tabelle:
            cmd.CommandText = "SELECT DISTINCT DiskID FROM DiskList"
            Dim DiskID As String
            Dim tmp_SearchStringParts() As String
            Dim oAL_tmpSp As ArrayList
            Dim SearchStringPart As String

            con.Open()
            reader = cmd.ExecuteReader()

            ' DISTINCT returns each disk ID once. Empty IDs are skipped, so they never get a
            ' per-disk search.
            While reader.Read() = True
                DiskID = reader.GetString(0)
                If DiskID <> "" Then oAL_DiskIDs.Add(DiskID)
            End While
            reader.Close()

            ' Progress reaches 1 after the disk list and 10 after the DiskList search, then climbs
            ' from just above 10 to 100 across the per-disk loop.
            SuchProgress(1)

            '------------------------------------------------------------------------------------------
            If Me.chk_Suchen_GanzesWort.Checked Then
                ' With whole-word search, the entire entry, trimmed and lower-cased, is one single
                ' term; otherwise it is cut at every space. These terms are used only by
                ' SuchWortIstIn, to decide which fields of a returned row get a child node. The
                ' SQL itself is built by GBDB.ParseToSQLstring from the raw text.
                ReDim tmp_SearchStringParts(0)
                tmp_SearchStringParts(0) = Trim(LCase(txt_Benutzersuche.Text))
            Else
                tmp_SearchStringParts = Split(txt_Benutzersuche.Text, " ")
            End If

            '-------------------------------------------------------------------------------------
            oAL_tmpSp = New ArrayList
            ' Each part is trimmed and lower-cased, and empty parts are dropped. Example: "
            ' Beatles  Abbey" splits into "", "", "Beatles", "", "Abbey" and leaves the list
            ' {"beatles", "abbey"}.
            For x = 0 To UBound(tmp_SearchStringParts)
                SearchStringPart = Trim(LCase(tmp_SearchStringParts(x)))
                If SearchStringPart <> "" Then oAL_tmpSp.Add(SearchStringPart)
            Next x

            ' SQLcmd stays empty when no DiskList column is selected, and the disk-level query is
            ' then skipped entirely.
            Dim SQLcmd As String = ""

            ' With the 'all' option, every disk-level column is searched; otherwise only the
            ' columns whose checkboxes are ticked.
            If Me.chk_Suchen_Alles.Checked Then
                SQLcmd = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, _
                                          "DiskList", "DiskBezeichnung, DiskNotiz, ACAlbum, ACArtist, DNo1, Aufbewahrung", _
                                          Me.chk_Suchen_GanzesWort.Checked, "*", True)
            Else
                Dim tmpCols As String = ""
                If Me.chk_Suchen_Spalte_Bez.Checked Then tmpCols &= "DiskBezeichnung, "
                If Me.chk_Suchen_Spalte_Notiz.Checked Then tmpCols &= "DiskNotiz, "
                If Me.chk_Suchen_Spalte_AufbewOrt.Checked Then tmpCols &= "Aufbewahrung, "
                If Me.chk_Suchen_Spalte_Nummer.Checked Then tmpCols &= "DNo1, "
                If Me.chk_Suchen_Spalte_Album.Checked Then tmpCols &= "ACAlbum, "
                If Me.chk_Suchen_Spalte_Interpret.Checked Then tmpCols &= "ACArtist, "
                ' The list is built with a trailing ", ". Trimming and then cutting the last comma
                ' turns "DiskBezeichnung, DNo1, " into "DiskBezeichnung, DNo1". With no box ticked
                ' it stays empty.
                tmpCols = Trim(tmpCols)
                If Strings.Right(tmpCols, 1) = "," Then tmpCols = Trim(Strings.Left(tmpCols, Len(tmpCols) - 1))

                If tmpCols <> "" Then
                    SQLcmd = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, _
                                          "DiskList", tmpCols, _
                                          Me.chk_Suchen_GanzesWort.Checked, "*", True)

                End If
            End If

            If SQLcmd <> "" Then
                '-----------------------Searching in DiskList-Tabelle between <DL> and </DL>------------------------------------------------
                cmd.CommandText = SQLcmd
                ' The command and the still-open connection are reused for this query. Each row
                ' must provide DiskID, DrIcon and all six text columns, since they are read by
                ' name below.
                reader = cmd.ExecuteReader()

                While reader.Read() = True
                    DiskID = reader.GetString(reader.GetOrdinal("DiskID"))
                    ' DiskList may return several rows for one disk. Only the first of them builds
                    ' the disk node and its field children; later rows of the same disk are
                    ' ignored.
                    If Not oAL_DiskRootNodes.Contains(DiskID) Then
                        oAL_DiskRootNodes.Add(DiskID)

                        Dim DiskIcon As Image = My.Resources.Blank_16
                        ' DrIcon selects a fallback drive image; any value outside 0 to 5 falls to
                        ' the generic image.
                        Select Case reader.GetValue(reader.GetOrdinal("DrIcon"))
                            Case 0
                                DiskIcon = My.Resources.DR_CDRom_16
                            Case 1
                                DiskIcon = My.Resources.DR_AudioCD_16
                            Case 2
                                DiskIcon = My.Resources.DR_Fixed_16
                            Case 3
                                DiskIcon = My.Resources.DR_Fixed_C_16
                            Case 4
                                DiskIcon = My.Resources.DR_Network_16
                            Case 5
                                DiskIcon = My.Resources.DR_Removeable_16
                            Case Else
                                DiskIcon = My.Resources.DR_Other_16
                        End Select

                        ' A per-disk Driveicon_16.png in the media cache replaces the DrIcon
                        ' image. When it is not cached yet, WP.Entpacke_AusExtended is asked for
                        ' it, and the second File.Exists checks whether that produced the file.
                        If Not File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png") Then
                            WP.Entpacke_AusExtended(DiskID, "Driveicon_16.png", 2)
                        End If
                        If File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png") Then
                            Dim tmpPicboxDI As New PictureBox
                            tmpPicboxDI.Load(CacheOrdner & "Media\" & DiskID & "\Driveicon_16.png")
                            ' The node keeps a clone of the loaded image, independent of the
                            ' temporary PictureBox that is disposed right after.
                            DiskIcon = DirectCast(tmpPicboxDI.Image.Clone, Image)
                            tmpPicboxDI.Dispose()
                        End If

                        ' Values pass through Restore_Sonderzeichen before they are shown and
                        ' before SuchWortIstIn tests them, so matching runs on the restored text.
                        Dim DiskName As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("DiskBezeichnung")))
                        Dim DiskNotiz As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("DiskNotiz")))
                        Dim DiskAlbum As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("ACAlbum")))
                        Dim DiskAuthor As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("ACArtist")))
                        Dim DiskNummer As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("DNo1")))
                        Dim DiskOrt As String = Restore_Sonderzeichen(reader.GetString(reader.GetOrdinal("Aufbewahrung")))

                        'DiskItem erstellen:
                        Dim DiskItem As New Node
                        ' The disk node's Name holds the disk ID, and the later searches find a
                        ' disk's root node by comparing this Name. Text uses the tree's markup
                        ' tags, here bold.
                        With DiskItem
                            .Name = DiskID
                            .Text = "<b>" & DiskName & "</b>"
                            .Image = DiskIcon
                            .ContextMenu = Kontext_Anderer
                        End With

                        ' The SQL row only says that the disk matched somewhere. Each field is
                        ' tested again against the search terms, so only the fields that contain a
                        ' term get a child node. Every child carries the disk ID as its Name, like
                        ' its parent.
                        If SuchWortIstIn(DiskName, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.Bezeichnung_16
                                ' LangTxt supplies the label for the field kind, and the matched
                                ' value follows in italics.
                                .Text = LangTxt(848) & " <i>" & DiskName & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        If SuchWortIstIn(DiskNotiz, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.Notiz2_16
                                .Text = LangTxt(849) & " <i>" & DiskNotiz & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        If SuchWortIstIn(DiskAlbum, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.DR_AudioCD_16
                                .Text = LangTxt(850) & " <i>" & DiskAlbum & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        If SuchWortIstIn(DiskAuthor, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.Artist_16
                                .Text = LangTxt(851) & " <i>" & DiskAuthor & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        If SuchWortIstIn(DiskNummer, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.DNo_16
                                .Text = LangTxt(852) & " <i>" & DiskNummer & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        If SuchWortIstIn(DiskOrt, oAL_tmpSp) Then
                            Dim node As New Node
                            With node
                                .Name = DiskID
                                .Image = My.Resources.Aufbewahrungsort_16
                                .Text = LangTxt(853) & " <i>" & DiskOrt & "</i>"
                                .ContextMenu = Kontext_Anderer
                            End With
                            DiskItem.Nodes.Add(node)
                        End If
                        ' The disk node is added even if none of its field tests succeeded; such
                        ' childless nodes are removed at the end.
                        DiskItem.Expanded = True
                        Tree_Suchergebnis.Nodes.Add(DiskItem)
                    End If
                End While                                   '<DL></DL>
            End If
            '-------------------------------------------------------------------------------
            '-----------------Searching in File(s)-Tabelle for <DOK>...-------------------
            '-------------------------------------------------------------------------------
            con.Close()
            ' The main connection is no longer needed, because the per-disk loop opens a
            ' connection for each disk database.
            con.Dispose()

            SuchProgress(10)

            ' Each of these query strings stays empty when its table is not to be searched, and
            ' the per-disk loop then skips that table for every disk.
            Dim SQLcmd_DiskFiles As String = ""
            Dim SQLcmd_FolderNote As String = ""
            Dim AdditionalSuchIndex As String = ""


            ' Document preview text lives in the SuchIndex column. It is only queried and read
            ' when its checkbox is ticked; otherwise SuchIndex stays empty for every row.
            If Me.chk_Suchen_Dokumentvorschauen.Checked Then AdditionalSuchIndex = ", SuchIndex"

            ' With 'all', both the DiskFiles query and the folder-note query are built. Without
            ' it, the folder-note query depends only on the notes checkbox, which also adds the
            ' DiskFiles Notiz column. The rest of the DiskFiles column list follows the ticked
            ' boxes.
            If Me.chk_Suchen_Alles.Checked Then
                SQLcmd_DiskFiles = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, _
                                          "DiskFiles", _
                                          "Ordner, Dateiname, ID3Album, ID3Artist, ID3Title, ACTitle, Notiz" & AdditionalSuchIndex, _
                                          Me.chk_Suchen_GanzesWort.Checked, "*", True)
                SQLcmd_FolderNote = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "OrdnerNotizen", _
                                          "Notiz", Me.chk_Suchen_GanzesWort.Checked, _
                                          "*", True)
            Else
                If Me.chk_Suchen_Spalte_Notizen.Checked Then
                    SQLcmd_FolderNote = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, "OrdnerNotizen", _
                                            "Notiz", Me.chk_Suchen_GanzesWort.Checked, "*", True)
                End If

                Dim tmpCols As String = ""
                If Me.chk_Suchen_Spalte_DateienOrdner.Checked Then
                    tmpCols &= "Ordner, Dateiname, "
                End If
                If Me.chk_Suchen_Spalte_ID3Tag.Checked Then
                    tmpCols &= "ID3Album, ID3Artist, ID3Title, "
                End If
                If Me.chk_Suchen_Spalte_Titel.Checked Then
                    tmpCols &= "ACTitle, "
                End If
                If Me.chk_Suchen_Spalte_Notizen.Checked Then
                    tmpCols &= "Notiz, "
                End If

                tmpCols = Trim(tmpCols)
                ' This is the same trailing-comma trim as for the DiskList columns: "ACTitle,
                ' Notiz, " becomes "ACTitle, Notiz".
                If Strings.Right(tmpCols, 1) = "," Then tmpCols = Trim(Strings.Left(tmpCols, Len(tmpCols) - 1))

                If tmpCols <> "" Then
                    SQLcmd_DiskFiles = GBDB.ParseToSQLstring(txt_Benutzersuche.Text, _
                                                "DiskFiles", tmpCols, _
                                                Me.chk_Suchen_GanzesWort.Checked, "*", True)
                End If
            End If

            '--------Cultureinfo:-------------------
            Dim myDTformat As DateTimeFormatInfo = New CultureInfo("en-US").DateTimeFormat
            '---------------------------------------
            Dim oAL_Folder As New ArrayList
            ' oAL_Folder holds the folder paths already shown as folder nodes, without the disk
            ' ID, so a path that is listed once is not listed again, even under another disk.
            ' oAL_Files holds keys made of disk ID, folder and file name joined without a
            ' separator. The ID3-artist, ID3-title and file-name tests check this key before
            ' adding a node for a file.
            Dim oAL_Files As New ArrayList

            ' Disks are searched in the order of oAL_DiskIDs. For an empty list the loop does not
            ' run, so the progress division never divides by zero.
            For q As Integer = 0 To oAL_DiskIDs.Count - 1

                ' Maps the loop position to the range 10..100: with 4 disks the steps are 32.5,
                ' 55, 77.5 and 100.
                SuchProgress((q + 1) / oAL_DiskIDs.Count * 90 + 10)

                ' Each disk's file data lives in its own .dscdb file in the database folder. A
                ' disk without this file is skipped completely, including its Folder.lst.
                Dim sFile As String = GlobalSettings.Ordner_Datenbank + oAL_DiskIDs.Item(q) + ".dscdb"
                If File.Exists(sFile) = True Then

                    '------------Searching in Folder.lst (for <F></F> or sometimes <G></G>)-------------------
                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_DateienOrdner.Checked Then
                        ' The folder list comes from the disk's cached Folder.lst and is searched
                        ' in memory, not through SQL. Its first entry is skipped, and only lines
                        ' that split into exactly five ¦-separated fields are used; field 2 is
                        ' tested against the search terms.
                        If File.Exists(CacheOrdner + "Media\" + oAL_DiskIDs.Item(q) + "\Folder.lst") Then
                            Dim oAL_SysFolder As ArrayList = GB_Helper.GBFF.LoadArrayList(CacheOrdner + "Media\" + oAL_DiskIDs.Item(q) + "\Folder.lst")
                            For a As Double = 1 To oAL_SysFolder.Count - 1
                                Dim sArray() As String = Split(oAL_SysFolder.Item(a), "¦")
                                If sArray.Length = 5 Then
                                    If SuchWortIstIn(sArray(2), oAL_tmpSp) Then
                                        Dim tmpDisk As String = oAL_DiskIDs.Item(q)
                                        ' Field 0 starts with the disk ID plus one separator
                                        ' character, which is cut off. For disk "D1" and
                                        ' "D1\Music\Rock\", the length 14 minus 2 minus 1 keeps
                                        ' the last 11 characters, "Music\Rock\".
                                        Dim tmpFolder As String = Strings.Right(sArray(0), Len(sArray(0)) - Len(tmpDisk) - 1)
                                        Dim tmpNote As String = sArray(3)

                                        ' A disk that had no DiskList hit has no root node yet, so
                                        ' SuchenCreateDiskNode is called for it. The ID is then
                                        ' recorded so this happens only once per disk.
                                        If Not oAL_DiskRootNodes.Contains(tmpDisk) Then
                                            'Create diskNode:
                                            SuchenCreateDiskNode(tmpDisk)
                                            oAL_DiskRootNodes.Add(tmpDisk)
                                        End If

                                        Dim DiskNode As Node = Nothing
                                        ' Root nodes are found by a linear scan over Name. If none
                                        ' matches, the hit is dropped without error.
                                        For t = 0 To Tree_Suchergebnis.Nodes.Count - 1
                                            If Tree_Suchergebnis.Nodes(t).Name = tmpDisk Then
                                                DiskNode = Tree_Suchergebnis.Nodes(t)
                                                Exit For
                                            End If
                                        Next t

                                        If DiskNode IsNot Nothing Then
                                            If Not oAL_Folder.Contains(tmpFolder) Then
                                                Dim node As New Node
                                                With node
                                                    .Name = tmpDisk
                                                    .Image = My.Resources.Closed_Folder_16
                                                    ' The last five characters of the lower-cased path
                                                    ' pick an archive image for folders ending in
                                                    ' ".zip\", ".rar\" or ".cab\". Any other folder
                                                    ' keeps the closed-folder image.
                                                    Select Case Strings.Right(LCase(Trim(tmpFolder)), 5)
                                                        Case ".zip\"
                                                            .Image = My.Resources.Winzip1_16
                                                        Case ".rar\"
                                                            .Image = My.Resources.Winrar1_16
                                                        Case ".cab\"
                                                            .Image = My.Resources.Cabview1_16
                                                    End Select
                                                    .Text = LangTxt(854) & " <i>" & tmpFolder & "</i>"
                                                    ' TagString records what the node points to as
                                                    ' kind|path|. Folder nodes leave the third part
                                                    ' empty, and file nodes put the file name there.
                                                    .TagString = "Folder|" & tmpFolder & "|"
                                                    .ContextMenu = Kontext_Anderer
                                                End With
                                                DiskNode.Expanded = True
                                                DiskNode.Nodes.Add(node)
                                                oAL_Folder.Add(tmpFolder)
                                            End If
                                        End If
                                    End If
                                End If
                            Next a
                        End If
                    End If
                    '-------------------------------------------------------------------------------------
                    Dim DBConStr As String = Replace(Files_oConnConStr, "%DB%", sFile)
                    ' Files_oConnConStr is a template whose %DB% placeholder is replaced by this
                    ' disk's .dscdb path.
                    Dim DBConnection As OleDbConnection = New OleDbConnection(DBConStr)
                    Dim DBCommand As OleDbCommand = New OleDbCommand
                    Dim DBreader As OleDbDataReader = Nothing
                    DBCommand.Connection = DBConnection
                    '-------------------------------------------------------------------------------------
                    Try
                        ' The surrounding Try has a Finally but no Catch. Reader and connection
                        ' are closed on any error, but the error still ends the whole search.
                        DBConnection.Open()
                        If SQLcmd_DiskFiles <> "" Then
                            '-------------Searching in DiskFiels-Tabelle between <DOK> and </DOK>------------------------------------------------
                            DBCommand.CommandText = SQLcmd_DiskFiles
                            ' Each DiskFiles row is one file entry. Its text fields are read by
                            ' name, so the query must return all of them, whatever columns were
                            ' searched.
                            DBreader = DBCommand.ExecuteReader()

                            While DBreader.Read() = True
                                Dim SuchID3Album As String
                                Dim SuchID3ArtistTitle As String
                                Dim SuchID3Title As String
                                Dim SuchACTitle As String
                                Dim SuchNotiz As String

                                Dim DownupFolder As String
                                Dim DownupFileName As String
                                Dim tmpDiskId As String
                                tmpDiskId = DBreader.GetString(DBreader.GetOrdinal("DiskID"))
                                DownupFolder = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("Ordner")))
                                DownupFileName = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("Dateiname")))
                                SuchID3Album = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("ID3Album")))
                                SuchID3ArtistTitle = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("ID3Artist")))
                                SuchID3Title = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("ID3Title")))

                                SuchACTitle = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("ACTitle")))
                                SuchNotiz = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("Notiz")))
                                Dim SuchIndex As String = ""
                                ' SuchIndex is read only when the preview option put that column
                                ' into the query.
                                If Me.chk_Suchen_Dokumentvorschauen.Checked Then SuchIndex = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("SuchIndex")))

                                ' This follows the same root-node rule as for Folder.lst: the disk
                                ' node is created on the first hit from any source.
                                If Not oAL_DiskRootNodes.Contains(tmpDiskId) Then
                                    'Create diskNode:
                                    SuchenCreateDiskNode(tmpDiskId)
                                    oAL_DiskRootNodes.Add(tmpDiskId)
                                End If

                                Dim DiskNode As Node = Nothing
                                For t = 0 To Tree_Suchergebnis.Nodes.Count - 1
                                    If Tree_Suchergebnis.Nodes(t).Name = tmpDiskId Then
                                        DiskNode = Tree_Suchergebnis.Nodes(t)
                                        Exit For 'DiskNode gefunden, weg damit!
                                    End If
                                Next t

                                If DiskNode IsNot Nothing Then
                                    '----------------Ordner----------------
                                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_DateienOrdner.Checked Then
                                        ' Only the last folder name of the path is matched, via
                                        ' WP.LastFolderNameFromFolder, while the node shows and
                                        ' stores the full path. oAL_Folder keeps a folder from
                                        ' appearing once for every file it contains.
                                        If SuchWortIstIn(WP.LastFolderNameFromFolder(DownupFolder), oAL_tmpSp) Then
                                            If Not oAL_Folder.Contains(DownupFolder) Then
                                                Dim node As New Node
                                                With node
                                                    .Name = tmpDiskId
                                                    .Image = My.Resources.Closed_Folder_16
                                                    Select Case Strings.Right(LCase(Trim(DownupFolder)), 5)
                                                        Case ".zip\"
                                                            .Image = My.Resources.Winzip1_16
                                                        Case ".rar\"
                                                            .Image = My.Resources.Winrar1_16
                                                        Case ".cab\"
                                                            .Image = My.Resources.Cabview1_16
                                                    End Select
                                                    .Text = LangTxt(854) & " <i>" & DownupFolder & "</i>"
                                                    .TagString = "Folder|" & DownupFolder & "|"
                                                    .ContextMenu = Kontext_Anderer
                                                End With
                                                DiskNode.Expanded = True
                                                DiskNode.Nodes.Add(node)
                                                oAL_Folder.Add(DownupFolder)
                                            End If
                                        End If
                                    End If
                                    '--------------ID3-Tags-----------------
                                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_ID3Tag.Checked Then
                                        ' The album node is added whenever the album matches, and
                                        ' it then records the file key, so the artist, title and
                                        ' file-name tests that follow skip this file.
                                        If SuchWortIstIn(SuchID3Album, oAL_tmpSp) Then
                                            Dim node As New Node
                                            With node
                                                .Name = tmpDiskId
                                                .Image = My.Resources.ID3Album_16
                                                .Text = LangTxt(855) & " <i>" & SuchID3Album & " (" & SuchID3ArtistTitle & "-" & SuchID3Title & ")</i>"
                                                .TagString = "File|" & DownupFolder & "|" & DownupFileName
                                                .ContextMenu = Kontext_Datei
                                            End With
                                            DiskNode.Expanded = True
                                            DiskNode.Nodes.Add(node)
                                            oAL_Files.Add(tmpDiskId & DownupFolder & DownupFileName)
                                        End If
                                        ' Artist and title nodes are added only if no node for
                                        ' this file key exists yet.
                                        If SuchWortIstIn(SuchID3ArtistTitle, oAL_tmpSp) Then
                                            If Not oAL_Files.Contains(tmpDiskId & DownupFolder & DownupFileName) Then
                                                Dim node As New Node
                                                With node
                                                    .Name = tmpDiskId
                                                    .Image = My.Resources.Artist_16
                                                    .Text = LangTxt(856) & " <i>" & SuchID3ArtistTitle & " (" & SuchID3Title & ")</i>"
                                                    .TagString = "File|" & DownupFolder & "|" & DownupFileName
                                                    .ContextMenu = Kontext_Datei
                                                End With
                                                DiskNode.Expanded = True
                                                DiskNode.Nodes.Add(node)
                                                oAL_Files.Add(tmpDiskId & DownupFolder & DownupFileName)
                                            End If
                                        End If
                                        If SuchWortIstIn(SuchID3Title, oAL_tmpSp) Then
                                            If Not oAL_Files.Contains(tmpDiskId & DownupFolder & DownupFileName) Then
                                                Dim node As New Node
                                                With node
                                                    .Name = tmpDiskId
                                                    .Image = My.Resources.AudioSpur_16
                                                    .Text = LangTxt(857) & " <i>" & SuchID3Title & " (" & SuchID3ArtistTitle & ")</i>"
                                                    .TagString = "File|" & DownupFolder & "|" & DownupFileName
                                                    .ContextMenu = Kontext_Datei
                                                End With
                                                DiskNode.Expanded = True
                                                DiskNode.Nodes.Add(node)
                                                oAL_Files.Add(tmpDiskId & DownupFolder & DownupFileName)
                                            End If
                                        End If
                                    End If
                                    '-------------Title-------------------
                                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_Titel.Checked Then
                                        ' Track hits point to a track number instead of a file.
                                        ' Format with "###########0" prints ACTrackNo as a plain
                                        ' integer, e.g. 7 as "7" and 0 as "0". These nodes do not
                                        ' record the file key.
                                        If SuchWortIstIn(SuchACTitle, oAL_tmpSp) Then
                                            Dim node As New Node
                                            With node
                                                .Name = tmpDiskId
                                                .Image = My.Resources.AudioSpur_16
                                                .Text = LangTxt(858) & " <i>" & SuchACTitle & "</i>"
                                                '---------------------------------------------------
                                                .TagString = "Track|" & Format(DBreader.GetValue(DBreader.GetOrdinal("ACTrackNo")), "###########0") & "|"
                                                .ContextMenu = Kontext_Anderer
                                            End With
                                            DiskNode.Expanded = True
                                            DiskNode.Nodes.Add(node)
                                        End If
                                    End If
                                    '-------------Notiz-------------------
                                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_Notizen.Checked Then
                                        ' A note hit is always added and records the file key, so
                                        ' a matching file name or preview index adds no second
                                        ' node for the same file.
                                        If SuchWortIstIn(SuchNotiz, oAL_tmpSp) Then
                                            Dim node As New Node
                                            With node
                                                .Name = tmpDiskId
                                                .Image = My.Resources.Notiz2_16
                                                .Text = LangTxt(859) & " <i>" & SuchNotiz & "<br/>(" & DownupFileName & ")</i>"
                                                .TagString = "File|" & DownupFolder & "|" & DownupFileName
                                                .ContextMenu = Kontext_Datei
                                            End With
                                            DiskNode.Expanded = True
                                            DiskNode.Nodes.Add(node)
                                            oAL_Files.Add(tmpDiskId & DownupFolder & DownupFileName)
                                        End If
                                    End If
                                    '----------------Dateiname----------------------
                                    If Me.chk_Suchen_Alles.Checked Or Me.chk_Suchen_Spalte_DateienOrdner.Checked Then
                                        ' Both tests are evaluated with Or, and a hit in the
                                        ' document preview index is shown as a file-name node.
                                        If SuchWortIstIn(DownupFileName, oAL_tmpSp) Or SuchWortIstIn(SuchIndex, oAL_tmpSp) Then
                                            If Not oAL_Files.Contains(tmpDiskId & DownupFolder & DownupFileName) Then
                                                Dim node As New Node
                                                With node
                                                    .Name = tmpDiskId
                                                    Dim DownUpExt As String = DBreader.GetString(DBreader.GetOrdinal("Extens"))
                                                    ' Icons are cached by extension in ImageList16, so
                                                    ' an extension not seen before is processed once and
                                                    ' reused by every later row. A three-dot dummy file
                                                    ' named x.<extension> is written to SessionTemp to
                                                    ' give the icon extraction a file of that type.
                                                    If Not ImageList16.Images.ContainsKey(DownUpExt) Then
                                                        'Icon extrahieren:
                                                        File.WriteAllText(SessionTemp & "x." & DownUpExt, "...")

                                                        ' ExtractIcons gets the output paths <ext>_16p.png
                                                        ' in the Ext cache and <ext>_32.png in SessionTemp.
                                                        ' Only the first is used; the dummy file and the
                                                        ' second one are deleted again, with errors ignored.
                                                        GBgetIcon.ExtractIcons(SessionTemp & "x." & DownUpExt, CacheOrdner & "Ext\" & DownUpExt & "_16p.png", SessionTemp & DownUpExt & "_32.png")
                                                        Try
                                                            File.Delete(SessionTemp & "x." & DownUpExt)
                                                        Catch ex As Exception
                                                        End Try

                                                        Dim myPictBox As New PictureBox
                                                        ' If the 16p PNG exists after extraction, it is
                                                        ' added to ImageList16 under the extension. A failed
                                                        ' add is ignored, and the node then falls back to
                                                        ' Datei_16.
                                                        If File.Exists(CacheOrdner & "Ext\" & DownUpExt & "_16p.png") Then
                                                            myPictBox.Load(CacheOrdner & "Ext\" & DownUpExt & "_16p.png")
                                                            Try
                                                                ImageList16.Images.Add(DownUpExt, myPictBox.Image.Clone)
                                                            Catch ex As Exception
                                                            End Try
                                                        End If
                                                        myPictBox.Dispose()
                                                        Try
                                                            File.Delete(SessionTemp & DownUpExt & "_32.png")
                                                        Catch ex As Exception
                                                        End Try
                                                    End If

                                                    If ImageList16.Images.ContainsKey(DownUpExt) Then
                                                        Try
                                                            .Image = ImageList16.Images(DownUpExt).Clone
                                                        Catch ex As Exception
                                                        End Try
                                                    Else
                                                        .Image = My.Resources.Datei_16
                                                    End If

                                                    Try
                                                        .Text = LangTxt(860) & " <i>" & DownupFileName & "</i><br/>" & LangTxt(861) & " <i>" & DownupFolder & "</i>"
                                                    Catch ex As Exception
                                                    End Try
                                                    Try
                                                        .TagString = "File|" & DownupFolder & "|" & DownupFileName
                                                    Catch ex As Exception
                                                    End Try
                                                    .ContextMenu = Kontext_Datei
                                                End With
                                                ' Text is set inside a Try above. The node is only
                                                ' added, and its file key recorded, when Text is not
                                                ' empty.
                                                If node.Text <> "" Then
                                                    DiskNode.Expanded = True
                                                    DiskNode.Nodes.Add(node)
                                                    oAL_Files.Add(tmpDiskId & DownupFolder & DownupFileName)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End While
                            ' The reader is closed before the folder-note query, because the same
                            ' command and connection are reused for it.
                            DBreader.Close()
                        End If
                        '------------------Searching in Folder-Notiz----------------------------------------
                        If SQLcmd_FolderNote <> "" Then
                            DBCommand.CommandText = SQLcmd_FolderNote
                            DBreader = DBCommand.ExecuteReader()

                            ' Every matching folder note adds a node that points to its folder,
                            ' without any check against oAL_Folder.
                            While DBreader.Read() = True
                                Dim DownupFolder As String
                                Dim tmpDiskId As String
                                Dim SuchNotiz As String

                                tmpDiskId = DBreader.GetString(DBreader.GetOrdinal("DiskID"))
                                DownupFolder = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("Ordner")))
                                SuchNotiz = Restore_Sonderzeichen(DBreader.GetString(DBreader.GetOrdinal("Notiz")))

                                If Not oAL_DiskRootNodes.Contains(tmpDiskId) Then
                                    'Create diskNode:
                                    SuchenCreateDiskNode(tmpDiskId)
                                    oAL_DiskRootNodes.Add(tmpDiskId)
                                End If

                                Dim DiskNode As Node = Nothing
                                For t = 0 To Tree_Suchergebnis.Nodes.Count - 1
                                    If Tree_Suchergebnis.Nodes(t).Name = tmpDiskId Then
                                        DiskNode = Tree_Suchergebnis.Nodes(t)
                                        Exit For 'DiskNode gefunden, weg damit!
                                    End If
                                Next t

                                If DiskNode IsNot Nothing Then
                                    Dim node As New Node
                                    With node
                                        .Name = tmpDiskId
                                        .TagString = "Folder|" & DownupFolder & "|"
                                        .Image = My.Resources.Notiz2_16
                                        .Text = LangTxt(862) & " <i>" & SuchNotiz & "</i>"
                                        .ContextMenu = Kontext_Anderer
                                    End With
                                    DiskNode.Nodes.Add(node)
                                    DiskNode.Expanded = True
                                End If
                            End While
                            DBreader.Close()
                        End If
                    Finally
                        ' Closes a reader left open by an error; a reader that is already closed
                        ' is skipped.
                        If DBreader IsNot Nothing AndAlso Not DBreader.IsClosed Then DBreader.Close()
                        DBConnection.Close()
                        DBConnection.Dispose()
                    End Try
                End If '</DB>
            Next q

            ' Disk nodes without children, such as those from DiskList rows whose fields all
            ' failed the term test, are removed. The For upper bound is fixed when the loop
            ' starts, so after RemoveAt the index is stepped back to re-check the node that moved
            ' into its place. The range test skips indexes that now lie beyond the shortened list.
            For n As Integer = 0 To Tree_Suchergebnis.Nodes.Count - 1
                If n >= 0 And n < Tree_Suchergebnis.Nodes.Count Then
                    If Tree_Suchergebnis.Nodes(n).Nodes.Count = 0 Then
                        Tree_Suchergebnis.Nodes.RemoveAt(n)
                        n -= 1
                    End If
                End If
            Next n
            ' Sorts the root nodes that remain.
            Tree_Suchergebnis.Nodes.Sort()

        Finally
            pic_Progress_Suche.Visible = False
            txt_Benutzersuche.Visible = True
            ' Removes the progress picture that was loaded at the start.
            System.IO.File.Delete(SessionTemp & "SuchProgress.png")

            RibbonControlMain.Enabled = True
            Panel_Datentraeger.Enabled = True
            Panel_DateienOrdner.Enabled = True
            Panel_Vorschau.Enabled = True
            ExpandableSplitter1.Enabled = True
            ExpandableSplitter2.Enabled = True
            ExpandableSplitter3.Enabled = True
            ExpandableSplitter_DateienVorschau.Enabled = True

            NavBtn_Kategorien.Enabled = True
            NavBtn_Filter.Enabled = True
            NavBtn_Suchen.Enabled = True

            ExpandablePanel_Suchoptionen.Enabled = True
            Panel_Suchergebnis.Enabled = True

            Me.ControlBox = True
            Cursor = Cursors.Default
        End Try

        ' Lets the re-enabled controls update before focus returns to the search box.
        My.Application.DoEvents()

        ' Selecting the text lets the user type a new search straight away. Errors from SelectAll
        ' or Focus are ignored.
        Try
            txt_Benutzersuche.SelectAll()
        Catch ex As Exception
        End Try
        Try
            txt_Benutzersuche.Focus()
        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
