' Shows and edits the disks in the disk tree of the main form, and adds new categories. When
' several disks are selected, the detail fields are cleared and disabled and a count is shown.
' When one disk is selected, its DiskList row is read by the ID prefix of the node name and shown
' in either the data-disk or the audio-CD fields. Panel_Datentraegerbezeichnung.Tag holds the ID
' of the disk shown, and the TextChanged handlers write edits back to that row while LoadComplete
' and AllowChanges are set. Dragging selected disks starts a move drag that carries their distinct
' IDs joined by "¦", and mouse-up resets the drag state.
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Puts the panels into multi-selection mode: clears and disables every per-disk field, hides
    ''' the data and audio detail panes, and leaves only delete enabled.
    ''' </summary>
    Private Sub MehrfachDatentraegerMarkierung()
        If isShuttingDown Then
            Exit Sub
        End If

        btn_AutoSizeCols2.Enabled = False
        ' Clearing the Tag makes EinfachDatentraegerMarkierung see a new ID on the next single
        ' selection, so it reads the database again and does not skip the load as "already shown".
        Panel_Datentraegerbezeichnung.Text = ""
        Panel_Datentraegerbezeichnung.Tag = ""
        lbl_DRInfo.Text = ""
        Image_Datentraeger.Image = My.Resources.Blank_16
        txt_Aufbewahrungsort.Text = ""
        txt_Bezeichnung.Text = ""
        txt_Datentraegernotiz.Text = ""
        txt_DatentraegerNr.Text = ""

        txt_Aufbewahrungsort.Enabled = False
        txt_Bezeichnung.Enabled = False
        txt_Datentraegernotiz.Enabled = False
        txt_DatentraegerNr.Enabled = False
        btn_DTLoeschen.Enabled = True
        mnu_DTLoeschen.Enabled = True
        Mnu_DrInfo.Enabled = False
        mnu_DriveIcon.Enabled = False
        btn_RefreshThisTree.Enabled = False

        txt_AudioCD_Album.Text = ""
        txt_AudioCD_Aufbewort.Text = ""
        txt_AudioCD_Genre.Text = ""
        txt_AudioCD_Interpret.Text = ""
        txt_AudioCD_Jahr.Text = ""
        txt_AudioCD_Notiz.Text = ""
        txt_AudioCD_Nummer.Text = ""

        Table_AudioInfo.Visible = False
        Table_DRInfo.Visible = False
        Bar3.Visible = False
        Grid_AudioTracks.Visible = False
        Grid_Dateiliste.Visible = False
        ExpandableSplitter3.Visible = False
        Panel_ArchivInfo.Visible = False

        ' Counts only selected top-level nodes, so the multi-selection panel needs at least two
        ' selected disks. The label below uses SelectedNodes.Count instead, which includes every
        ' selected node. The format adds group separators, so 1234 shows as "1,234" in an English
        ' culture.
        Dim idx As Integer = 0
        For Each VNode As Node In Tree_Datentraeger.Nodes
            If VNode.IsSelected Then idx += 1
        Next
        If idx > 1 Then
            Panel_Mehrfachmarkierung.Visible = True
            LabelX19.Text = Format(Me.Tree_Datentraeger.SelectedNodes.Count, "###,###,###,##0") & " " & LangTxt(833)
        End If

        btn_DriveIcon.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the first selected node's disk into the detail fields, or calls
    ''' KeinDatentraegerMarkiert when nothing is selected. A garbage collection and memory trim run
    ''' first on every call.
    ''' </summary>
    Private Sub EinfachDatentraegerMarkierung()
        If isShuttingDown Then
            Exit Sub
        End If

        System.GC.Collect()
        GBFunc.SpeicherbedarfMinimieren()

        If txt_Aufbewahrungsort.Enabled = False Then txt_Aufbewahrungsort.Enabled = True
        If txt_Bezeichnung.Enabled = False Then txt_Bezeichnung.Enabled = True
        If txt_Datentraegernotiz.Enabled = False Then txt_Datentraegernotiz.Enabled = True
        If txt_DatentraegerNr.Enabled = False Then txt_DatentraegerNr.Enabled = True
        btn_DTLoeschen.Enabled = True
        mnu_DTLoeschen.Enabled = True
        Mnu_DrInfo.Enabled = True
        btn_DriveIcon.Enabled = True
        mnu_DriveIcon.Enabled = True
        btn_RefreshThisTree.Enabled = True


        Dim DiskID As String = ""
        ' SelectedNodes(0) throws when the selection is empty. DiskID then stays "" and the Else
        ' branch at the end handles it.
        Try
            DiskID = Tree_Datentraeger.SelectedNodes(0).Name
        Catch ex As Exception

        End Try

        If Not DiskID = "" Then
            ' The disk ID is the node name up to and including the first "}", lowercased and
            ' trimmed, so "{AB12}x" gives "{ab12}". If there is no "}", InStr returns 0 and Left
            ' gives an empty string.
            Dim iPos As Integer = InStr(DiskID, "}")
            DiskID = Trim(LCase(Microsoft.VisualBasic.Left(DiskID, iPos)))
            ' Reselecting the disk already shown skips the query and keeps the current field
            ' contents.
            If DiskID <> Panel_Datentraegerbezeichnung.Tag Then
                ' Filling the text boxes below raises their TextChanged handlers. With
                ' AllowChanges False, those handlers do not write the loaded values back to
                ' DiskList.
                AllowChanges = False
                Dim oConn As System.Data.OleDb.OleDbConnection = Nothing
                Try
                    oConn = New OleDbConnection(oConnConStr)
                Catch ex As Exception
                    DatentraegerMarkierungenEntfernen()
                    Exit Sub
                End Try

                Dim cmd As OleDbCommand = New OleDbCommand()
                cmd.Connection = oConn
                Dim rstDaten As OleDbDataReader = Nothing
                cmd.CommandText = "SELECT * FROM DiskList WHERE DiskID=?"
                cmd.Parameters.AddWithValue("?", DiskID)
                oConn.Open()
                Dim bereitsLaufend As Boolean = False
                Dim fehler As Boolean = False
                ' Tries at most twice. After the first failure it closes the connection, empties
                ' every disk node, collapses the unselected ones and gives each a "LADEN"
                ' placeholder child, trims memory, reopens and retries. A second failure leaves
                ' fehler True and leaves the loop.
                While True
                    Try
                        rstDaten = cmd.ExecuteReader()
                        rstDaten.Read()
                        ' An internTyp of 1 marks an audio CD and decides which set of fields is
                        ' filled.
                        SelectedDiskIsAudio = (rstDaten.GetValue(rstDaten.GetOrdinal("internTyp")) = 1)
                        If SelectedDiskIsAudio = False Then
                            btn_AutoSizeCols2.Enabled = True

                            Dim DRIcon As Integer = CInt(rstDaten.GetValue(rstDaten.GetOrdinal("DrIcon")))
                            Dim TooltipDRTyp As String = ""
                            ' DrIcon picks the default 32-pixel image and the type text. Values 2
                            ' and 3 share text 836, and any value outside 0 to 5 falls to the
                            ' "other" image.
                            Select Case DRIcon
                                Case 0
                                    Image_Datentraeger.Image = My.Resources.DR_CDRom_32
                                    TooltipDRTyp = LangTxt(834)
                                Case 1
                                    Image_Datentraeger.Image = My.Resources.DR_AudioCD_32
                                    TooltipDRTyp = LangTxt(835)
                                Case 2
                                    Image_Datentraeger.Image = My.Resources.DR_Fixed_32
                                    TooltipDRTyp = LangTxt(836)
                                Case 3
                                    Image_Datentraeger.Image = My.Resources.DR_Fixed_C_32
                                    TooltipDRTyp = LangTxt(836)
                                Case 4
                                    Image_Datentraeger.Image = My.Resources.DR_Network_32
                                    TooltipDRTyp = LangTxt(837)
                                Case 5
                                    Image_Datentraeger.Image = My.Resources.DR_Removeable_32
                                    TooltipDRTyp = LangTxt(838)
                                Case Else
                                    Image_Datentraeger.Image = My.Resources.DR_Other_32
                                    TooltipDRTyp = LangTxt(839)
                            End Select

                            ' A cached Driveicon_32.png in CacheOrdner\Media\<DiskID>\ replaces
                            ' the default image. It is cloned before the temporary PictureBox is
                            ' disposed.
                            If IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Driveicon_32.png") Then
                                Dim pic As New PictureBox
                                pic.Load(CacheOrdner & "Media\" & DiskID & "\Driveicon_32.png")
                                Image_Datentraeger.Image = pic.Image.Clone
                                pic.Dispose()
                            End If

                            txt_Bezeichnung.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DiskBezeichnung")))
                            txt_Aufbewahrungsort.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("Aufbewahrung")))
                            txt_Datentraegernotiz.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DiskNotiz")))
                            txt_DatentraegerNr.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DNo1")))
                            ' Builds the markup for lbl_DRInfo: each row is a 70-wide label span
                            ' followed by a bold value. "g" formats the archive date as a short
                            ' date plus a short time.
                            TooltipDRTyp = TooltipDRTyp & "<span width='70'>" & LangTxt(840) & "</span><b>" & Format(rstDaten.GetDateTime(rstDaten.GetOrdinal("ArchivDatum")), "g") & "</b><br/>"
                            TooltipDRTyp = TooltipDRTyp & "<span width='70'>" & LangTxt(841) & "</span><b>" & Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DrVolumeLabel"))) & "</b><br/>"
                            ' Used space is total size minus free space. For example, 500 GB total
                            ' with 120 GB free gives 380 GB, formatted by WP.FormatSpeicherplatz.
                            TooltipDRTyp = TooltipDRTyp & "<span width='70'>" & LangTxt(842) & "</span><b>" & WP.FormatSpeicherplatz(rstDaten.GetValue(rstDaten.GetOrdinal("DrTotalSize")) - rstDaten.GetValue(rstDaten.GetOrdinal("DrTotalFreeSpace")), "#") & "</b><br/>"
                            ' The href DATENTRAEGRINFOS is the value that
                            ' lbl_DRInfo_MarkupLinkClick responds to.
                            TooltipDRTyp = TooltipDRTyp & "<span width='70'></span><a href='DATENTRAEGRINFOS'>" & LangTxt(843) & "</a>"
                            lbl_DRInfo.Text = TooltipDRTyp
                        Else
                            btn_AutoSizeCols2.Enabled = True
                            ' Audio branch: fills the audio fields, and the album panel caption
                            ' copies the album text.
                            txt_AudioCD_Album.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("ACAlbum")))
                            txt_AudioCD_Interpret.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("ACArtist")))
                            txt_AudioCD_Jahr.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("ACYear")))
                            txt_AudioCD_Genre.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("ACGenre")))
                            txt_AudioCD_Nummer.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DNo1")))
                            txt_AudioCD_Aufbewort.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("Aufbewahrung")))
                            txt_AudioCD_Notiz.Text = Restore_Sonderzeichen(rstDaten.GetString(rstDaten.GetOrdinal("DiskNotiz")))
                            Panel_AudioAlbum.Text = txt_AudioCD_Album.Text
                        End If
                        rstDaten.Close()
                    Catch ex As Exception
                        fehler = True
                    End Try
                    If fehler Then
                        If bereitsLaufend = True Then
                            Exit While
                        Else
                            bereitsLaufend = True
                            oConn.Close()
                            For Each VNode As Node In Tree_Datentraeger.Nodes
                                VNode.Nodes.Clear()
                                If Not VNode.Name = Tree_Datentraeger.SelectedNodes(0).Name Then
                                    VNode.Expanded = False
                                    Dim LadeNode As New Node
                                    With LadeNode
                                        .Name = "LADEN"
                                        .Text = LangTxt(812)
                                        .Image = My.Resources.Sanduhr_Bronze_16
                                    End With
                                    VNode.Nodes.Add(LadeNode)
                                End If
                            Next
                            GBFunc.SpeicherbedarfMinimieren()
                            fehler = False
                            oConn.Open()
                        End If
                    Else
                        Exit While
                    End If
                End While
                ' The connection is closed once after the loop, whether the load succeeded or gave
                ' up.
                oConn.Close()
                oConn.Dispose()
                ' After two failed attempts the selection is cleared and AllowChanges is restored,
                ' so later edits are saved again.
                If fehler Then
                    DatentraegerMarkierungenEntfernen()
                    AllowChanges = True
                    Exit Sub
                End If
                AllowChanges = True
                ' The Tag is set only after a successful load. Every TextChanged handler uses it
                ' as the DiskID in its UPDATE, so edits go to the disk now shown.
                Panel_Datentraegerbezeichnung.Tag = DiskID
                If SelectedDiskIsAudio = False Then
                    btn_DriveIcon.Image = Image_Datentraeger.Image.Clone
                    ' The "current icon" button is shown only when both the 32- and 16-pixel
                    ' original icon files exist, and it displays the 32-pixel one.
                    If IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_32.png") And IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_16.png") Then
                        Dim pic As New PictureBox
                        pic.Load(CacheOrdner & "Media\" & DiskID & "\DriveiconOrig_32.png")
                        btn_DriveIcon_Aktuelles.Image = pic.Image
                        btn_DriveIcon_Aktuelles.Visible = True
                        pic.Dispose()
                    Else
                        btn_DriveIcon_Aktuelles.Visible = False
                    End If
                    btn_DriveIcon.Enabled = True
                    mnu_DriveIcon.Enabled = True
                Else
                    ' Audio CDs always show the fixed audio icon, and changing the icon is
                    ' disabled for them.
                    btn_DriveIcon.Image = My.Resources.DR_AudioCD_32
                    btn_DriveIcon.Enabled = False
                    mnu_DriveIcon.Enabled = False
                End If
            End If

        Else
            KeinDatentraegerMarkiert()
        End If
    End Sub
    ''' <summary>
    ''' Responds only to the DATENTRAEGRINFOS link from the info label. Each click opens a new
    ''' non-modal frm_DRInfos.
    ''' </summary>
    Private Sub lbl_DRInfo_MarkupLinkClick(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs) Handles lbl_DRInfo.MarkupLinkClick
        Dim DrTyp As String = ""
        Try
            DrTyp = e.HRef
        Catch ex As Exception
        End Try

        If Not DrTyp = "" Then
            Select Case DrTyp
                Case "DATENTRAEGRINFOS"
                    Dim DRInfos As New frm_DRInfos
                    DRInfos.Show()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The menu opens the same info window as the link, again as a new non-modal instance.
    ''' </summary>
    Private Sub Mnu_DrInfo_Click(sender As Object, e As EventArgs) Handles Mnu_DrInfo.Click
        Dim DRInfos As New frm_DRInfos
        DRInfos.Show()
    End Sub

    ''' <summary>
    ''' The panel caption follows the text even while AllowChanges is False, so loading a disk also
    ''' sets the caption. When changes are allowed, the tree node named after the Tag is renamed,
    ''' and DiskBezeichnung is updated on every keystroke. The ID's single quotes are doubled for
    ''' the SQL literal.
    ''' </summary>
    Private Sub txt_Bezeichnung_TextChanged(sender As Object, e As EventArgs) Handles txt_Bezeichnung.TextChanged
        Panel_Datentraegerbezeichnung.Text = txt_Bezeichnung.Text

        If LoadComplete And isShuttingDown = False Then
            If AllowChanges Then
                Dim vNode As Node = Nothing
                Try
                    vNode = Tree_Datentraeger.FindNodeByName(Panel_Datentraegerbezeichnung.Tag)
                Catch ex As Exception
                End Try
                If Not vNode Is Nothing Then vNode.Text = txt_Bezeichnung.Text
                GBDB.Execute("UPDATE DiskList SET DiskBezeichnung='" & Remove_Sonderzeichen(txt_Bezeichnung.Text, True, 250, False) & "' WHERE DiskID='" & Replace(CStr(Panel_Datentraegerbezeichnung.Tag), "'", "''") & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the disk number to DNo1 on each change, under the same LoadComplete, shutdown and
    ''' AllowChanges gates as the description.
    ''' </summary>
    Private Sub txt_DatentraegerNr_TextChanged(sender As Object, e As EventArgs) Handles txt_DatentraegerNr.TextChanged
        If LoadComplete And isShuttingDown = False Then
            If AllowChanges Then
                GBDB.Execute("UPDATE DiskList SET DNo1='" & Remove_Sonderzeichen(txt_DatentraegerNr.Text, True, 250, False) & "' WHERE DiskID='" & Replace(CStr(Panel_Datentraegerbezeichnung.Tag), "'", "''") & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the storage place to Aufbewahrung on each change, with the same gates and the same 250
    ''' argument to Remove_Sonderzeichen.
    ''' </summary>
    Private Sub txt_Aufbewahrungsort_TextChanged(sender As Object, e As EventArgs) Handles txt_Aufbewahrungsort.TextChanged
        If LoadComplete And isShuttingDown = False Then
            If AllowChanges Then
                GBDB.Execute("UPDATE DiskList SET Aufbewahrung='" & Remove_Sonderzeichen(txt_Aufbewahrungsort.Text, True, 250, False) & "' WHERE DiskID='" & Replace(CStr(Panel_Datentraegerbezeichnung.Tag), "'", "''") & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the disk note, passing 30000 instead of 250 to Remove_Sonderzeichen.
    ''' </summary>
    Private Sub txt_Datentraegernotiz_TextChanged(sender As Object, e As EventArgs) Handles txt_Datentraegernotiz.TextChanged
        If LoadComplete And isShuttingDown = False Then
            If AllowChanges Then
                GBDB.Execute("UPDATE DiskList SET DiskNotiz='" & Remove_Sonderzeichen(txt_Datentraegernotiz.Text, True, 30000, False) & "' WHERE DiskID='" & Replace(CStr(Panel_Datentraegerbezeichnung.Tag), "'", "''") & "'")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the system drag cursors: MoveCur while a move is possible, and NoDropCur for any
    ''' other effect.
    ''' </summary>
    Private Sub Tree_Datentraeger_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles Tree_Datentraeger.GiveFeedback
        e.UseDefaultCursors = False
        Select Case e.Effect
            Case DragDropEffects.Move
                Cursor.Current = MoveCur
            Case Else
                Cursor.Current = NoDropCur
        End Select
    End Sub

    ''' <summary>
    ''' Records the press position as the origin for the drag threshold in MouseMove.
    ''' </summary>
    Private Sub Tree_Datentraeger_MouseDown(sender As Object, e As MouseEventArgs) Handles Tree_Datentraeger.MouseDown
        MouseDown_X = e.X
        MouseDown_Y = e.Y
    End Sub
    ''' <summary>
    ''' Starts a drag only once, while isOnDrag is False. This needs the left button held, at least
    ''' one selected node, and movement beyond the system drag size from the press point.
    ''' </summary>
    Private Sub Tree_Datentraeger_MouseMove(sender As Object, e As MouseEventArgs) Handles Tree_Datentraeger.MouseMove
        If isOnDrag = False Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If Tree_Datentraeger.SelectedNodes.Count > 0 Then
                    If Math.Abs(e.X - MouseDown_X) > SystemInformation.DragSize.Width Or Math.Abs(e.Y - MouseDown_Y) > SystemInformation.DragSize.Height Then
                        Dim ArchivArray As New ArrayList
                        ' Reduces the selection to distinct disk IDs using the same prefix rule as
                        ' the detail load. Names without "}" are skipped, so "{a}" and "{a}x"
                        ' yield one ID, "{a}".
                        For i = 0 To Tree_Datentraeger.SelectedNodes.Count - 1
                            Dim iPos As Integer = InStr(Me.Tree_Datentraeger.SelectedNodes(i).Name, "}")
                            If iPos > 0 Then
                                Dim DiskID As String = Trim(LCase(Microsoft.VisualBasic.Left(Tree_Datentraeger.SelectedNodes(i).Name, iPos)))
                                If ArchivArray.Contains(DiskID) = False Then ArchivArray.Add(DiskID)
                            End If
                        Next
                        If ArchivArray.Count > 0 Then
                            Dim pntMaus As Point = Tree_Datentraeger.PointToClient(MousePosition)
                            Tree_Kategorien.AllowDrop = True
                            isOnDrag = True
                            Dim ArchivIDs As String = ""
                            For i = 0 To ArchivArray.Count - 1
                                If ArchivIDs = "" Then
                                    ArchivIDs = ArchivArray(i)
                                Else
                                    ' Joins the IDs with "¦", so two disks give "{a}¦{b}". This
                                    ' string is the drag data that the category tree receives.
                                    ArchivIDs += "¦" & ArchivArray(i)
                                End If
                            Next
                            Tree_Kategorien.AllowDrop = True
                            ' DoDragDrop offers Move and Scroll and returns only when the drag
                            ' ends.
                            Dim test As System.Windows.Forms.DragDropEffects = Tree_Datentraeger.DoDragDrop(ArchivIDs, System.Windows.Forms.DragDropEffects.Move Or System.Windows.Forms.DragDropEffects.Scroll)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends any drag: resets the press point to -1, clears isOnDrag, turns off drop and drag on the
    ''' category tree, and removes drag-over highlighting.
    ''' </summary>
    Private Sub Tree_Datentraeger_MouseUp(sender As Object, e As MouseEventArgs) Handles Tree_Datentraeger.MouseUp
        MouseDown_X = -1
        MouseDown_Y = -1

        isOnDrag = False
        Tree_Kategorien.AllowDrop = False
        Tree_Kategorien.DragDropEnabled = False
        DragOverStylesReseten()
    End Sub

    ''' <summary>
    ''' Clears the style on top-level category nodes only, which undoes any highlight set while
    ''' dragging over them.
    ''' </summary>
    Private Sub DragOverStylesReseten()
        For Each kSubNode As Node In Tree_Kategorien.Nodes
            kSubNode.Style = Nothing
        Next
    End Sub

    ''' <summary>
    ''' The context-menu items call the matching button handlers with Nothing arguments.
    ''' </summary>
    Private Sub mnu_Kategorie_Neu_Click(sender As Object, e As EventArgs) Handles mnu_Kategorie_Neu.Click
        btn_Kategorie_Neu_Click(Nothing, Nothing)
    End Sub
    Private Sub mnu_Kategorie_Umbenennen_Click(sender As Object, e As EventArgs) Handles mnu_Kategorie_Umbenennen.Click
        btn_Kategorie_Umbenennen_Click(Nothing, Nothing)
    End Sub
    Private Sub mnu_Kategorie_Loeschen_Click(sender As Object, e As EventArgs) Handles mnu_Kategorie_Loeschen.Click
        btn_Kategorie_Loeschen_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a category whose ID is "k-" plus a lowercase GUID. If any existing name starts with
    ''' the default title, it appends the smallest free number from 1. For example, if the title and
    ''' "title 1" already exist, the new name is "title 2". The DiskList-style row is inserted
    ''' before the tree node is added.
    ''' </summary>
    Private Sub btn_Kategorie_Neu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kategorie_Neu.Click
        Dim PreSign As String = "k-"

        Dim KategorieNewID As String = ""
        Dim NodeTitle As String = ""
        Dim NeueKategorieNummer As String = ""

        Dim NewIdGuid = Guid.NewGuid()
        KategorieNewID = PreSign & LCase(NewIdGuid.ToString)

        NodeTitle = LangTxt(844)

        Dim KategorieBezeichnungen As New ArrayList
        Dim oConn As System.Data.OleDb.OleDbConnection = New OleDbConnection(oConnConStr)
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = oConn
        Dim rst As OleDbDataReader = Nothing
        Dim Bez As String

        cmd.CommandText = "SELECT Bezeichnung FROM Kategorien WHERE Bezeichnung LIKE '" & Remove_Sonderzeichen(NodeTitle, True, 0, False) & "%' ORDER BY Bezeichnung ASC"
        oConn.Open()
        rst = cmd.ExecuteReader()
        Do While rst.Read
            Bez = rst.GetString(rst.GetOrdinal("Bezeichnung"))
            If Not Bez = "" Then KategorieBezeichnungen.Add(Bez)
        Loop

        rst.Close()
        oConn.Close()
        oConn.Dispose()

        If KategorieBezeichnungen.Count > 0 Then
            For i = 1 To 999999
                If Not KategorieBezeichnungen.Contains(NodeTitle & " " & Format(i, "")) Then
                    NodeTitle = NodeTitle & " " & Format(i, "")
                    Exit For
                End If
            Next
        End If

        ' Inserts with Sort 0 and empty description and Frei1 to Frei5 columns.
        GBDB.Execute("INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort, Beschreibung, Frei1, Frei2, Frei3, Frei4, Frei5) VALUES ('" & KategorieNewID &
                            "', '" & Remove_Sonderzeichen(NodeTitle, True, 250, False) & "', " & 0 & ", '', '', '', '', '', '')")

        Dim nKategorien As New Node

        ' Cell 0 uses regular, near-aligned text and cell 1 uses italic, far-aligned text. Each
        ' style is used for both the normal and the selected state.
        Dim cKategorieStyleNorm As New ElementStyle
        With cKategorieStyleNorm
            .TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
            .TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
            .Font = New Font(Tree_Kategorien.Font, FontStyle.Regular)
            .WordWrap = False
        End With

        Dim cKategorieSelected As New ElementStyle
        With cKategorieSelected
            .TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
            .TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
            .Font = New Font(Tree_Kategorien.Font, FontStyle.Italic)
            .WordWrap = False
        End With

        With nKategorien
            .Name = KategorieNewID
            .Image = My.Resources.Kategorie_16
            .Text = NodeTitle
            ' Category nodes cannot be dragged.
            .DragDropEnabled = False
            .Cells.Add(New Cell)
            .Cells.Add(New Cell)
            .Cells(0).StyleNormal = cKategorieStyleNorm
            .Cells(0).StyleSelected = cKategorieStyleNorm
            .Cells(1).StyleNormal = cKategorieSelected
            .Cells(1).StyleSelected = cKategorieSelected
            .TagString = "*"
            .ContextMenu = Kontext_Kategorien
        End With

        Tree_Kategorien.Nodes.Add(nKategorien)
        Tree_Kategorien.SelectedNode = nKategorien
        nKategorien.EnsureVisible()

        ' Puts the new node straight into rename mode so the default name can be replaced.
        btn_Kategorie_Umbenennen_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Runs only while the rename button is enabled. It turns on cell editing for the tree and for
    ''' the first cell of the selected node, then starts in-place editing, which requires a selected
    ''' node.
    ''' </summary>
    Private Sub btn_Kategorie_Umbenennen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kategorie_Umbenennen.Click
        If btn_Kategorie_Umbenennen.Enabled Then
            Tree_Kategorien.CellEdit = True
            With Tree_Kategorien.SelectedNode.Cells(0)
                .Editable = True
                .EditorType = eCellEditorType.Default
            End With
            Tree_Kategorien.Focus()
            Tree_Kategorien.SelectedNode.BeginEdit()
        End If
    End Sub
End Class
