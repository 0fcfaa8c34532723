' Drives the extended search form's result tree. It moves the main window to the chosen result,
' opens files, shows image previews in tooltips and sets the form's language texts. A disc result
' node carries its disc ID in Name and an empty TagString. Its child nodes carry a
' "Kind|Folder|File" tag, or a track number in place of the folder. Going to a result switches the
' main window's category with OrdnerNichtLaden raised, reloads the disc list and then selects the
' disc, folder, file row or track. Previews are read per disc from that disc's own database and a
' media cache folder.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub Tree_Suchergebnis_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_Suchergebnis.DoubleClick
        ' The user setting DoubleClickOpenFile decides whether a double-click opens the file or
        ' only navigates to it.
        Gehezu_Suchergebnis(CUsettings.Suchen.DoubleClickOpenFile)
    End Sub

    ''' <summary>
    ''' Acts only when exactly one result node is selected. A node with an empty TagString is a
    ''' disc, and its Name is the disc ID. Any other node is a folder, file or track entry whose
    ''' parent node is the disc. With OpenFile set, a complete "File" tag is passed on to be opened;
    ''' in every other case the main window navigates to the result.
    ''' </summary>
    Private Sub Gehezu_Suchergebnis(Optional ByVal OpenFile As Boolean = False)
        If Tree_Suchergebnis.SelectedNodes.Count = 1 Then

            ' DoEvents lets the wait cursor paint before the slow tree work starts; the default
            ' cursor is restored at the end of the method.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim tmp_Node As Node = Nothing
            ' If reading SelectedNode throws, tmp_Node stays Nothing and the method does nothing
            ' more.
            Try
                tmp_Node = Tree_Suchergebnis.SelectedNode
            Catch ex As Exception

            End Try


            If Not tmp_Node Is Nothing Then

                If tmp_Node.TagString = "" Then
                    Dim vDiskID As String = tmp_Node.Name
                    ' A disc without a category ID is looked up under the category node named
                    ' "KEINE".
                    Dim vKatID As String = getKateIDfromDiskID(vDiskID)

                    Dim KatNode As Node = Nothing
                    If vKatID = "" Then
                        Try
                            KatNode = frmMain.Tree_Kategorien.FindNodeByName("KEINE")
                        Catch ex As Exception

                        End Try
                    Else
                        Try
                            KatNode = frmMain.Tree_Kategorien.FindNodeByName(vKatID)
                        Catch ex As Exception

                        End Try
                    End If

                    If Not KatNode Is Nothing Then
                        ' The category is switched only when it differs from the current one,
                        ' because switching forces a full reload of the disc list.
                        If frmMain.Tree_Kategorien.SelectedNode IsNot KatNode Then
                            ' OrdnerNichtLaden is True only while the category changes and the
                            ' list reloads, and it is cleared right after.
                            OrdnerNichtLaden = True
                            frmMain.Tree_Kategorien.SelectedNode = KatNode
                            frmMain.Datentraegerliste_Laden(False)
                            ' The go-to selects the disc itself; the selection deferred while the
                            ' list loaded (tmr_DRVLoad) would load it again afterwards.
                            frmMain.tmr_DRVLoad.Enabled = False
                            OrdnerNichtLaden = False
                        End If
                        frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(vDiskID)
                    End If
                Else
                    ' The tag is split on "|". Index 0 is the kind, index 1 the folder path or
                    ' track number, and index 2 the file name. For example, "File|\Docs|a.txt"
                    ' gives "File", "\Docs" and "a.txt".
                    Dim tmpInfo() As String = Split(tmp_Node.TagString, "|", , CompareMethod.Binary)

                    ' The plain And operator evaluates every part. Opening needs the File kind, a
                    ' non-empty folder, a non-empty file name and a caller that asked to open.
                    If tmpInfo(0) = "File" And tmpInfo(1) <> "" And tmpInfo(2) <> "" And OpenFile = True Then

                        frmMain.Datei_Oeffnen_vorbereiten(tmpInfo(1), tmpInfo(2))
                    Else
                        ' Result entries sit under their disc node, so the parent's Name is the
                        ' disc ID.
                        Dim vDiskID As String = tmp_Node.Parent.Name
                        Dim vKatID As String = getKateIDfromDiskID(vDiskID)

                        Dim KatNode As Node = Nothing
                        If vKatID = "" Then
                            Try
                                KatNode = frmMain.Tree_Kategorien.FindNodeByName("KEINE")
                            Catch ex As Exception

                            End Try
                        Else
                            Try
                                KatNode = frmMain.Tree_Kategorien.FindNodeByName(vKatID)
                            Catch ex As Exception

                            End Try
                        End If

                        If Not KatNode Is Nothing Then
                            If frmMain.Tree_Kategorien.SelectedNode IsNot KatNode Then
                                OrdnerNichtLaden = True
                                frmMain.Tree_Kategorien.SelectedNode = KatNode
                                frmMain.Datentraegerliste_Laden(False)
                                ' The timer is turned off for the same reason as in the disc
                                ' branch above, because the disc is selected explicitly below.
                                frmMain.tmr_DRVLoad.Enabled = False
                                OrdnerNichtLaden = False


                            End If

                            ' The disc node is expanded first, so the folder node selected next
                            ' lies in an open branch.
                            frmMain.Tree_Datentraeger.FindNodeByName(vDiskID).Expanded = True
                            Dim tmpAppl As String
                            Dim tmpNsetFile As String
                            Dim tmpNsetTrack As Integer

                            Select Case tmpInfo(0)
                                Case "Folder"
                                    ' A folder node's name is the disc ID followed directly by the
                                    ' path without its leading backslash. For example, disc "D12"
                                    ' and folder "\Music\Rock" give "D12Music\Rock".
                                    If Strings.Left(tmpInfo(1), 1) = "\" Then
                                        tmpInfo(1) = Strings.Right(tmpInfo(1), Len(tmpInfo(1)) - 1)
                                    End If
                                    tmpAppl = vDiskID & tmpInfo(1)
                                    frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(tmpAppl)

                                    ' The node is selected again after DoEvents has run the events
                                    ' queued by the first selection, so the target node ends up
                                    ' selected.
                                    Application.DoEvents()
                                    frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(tmpAppl)



                                Case "File"
                                    If Strings.Left(tmpInfo(1), 1) = "\" Then
                                        tmpInfo(1) = Strings.Right(tmpInfo(1), Len(tmpInfo(1)) - 1)
                                    End If
                                    tmpNsetFile = vDiskID & tmpInfo(1)
                                    frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(tmpNsetFile)
                                    Application.DoEvents()
                                    frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(tmpNsetFile)
                                    Application.DoEvents()

                                    ' Scans the file grid from row 1 and compares column 0 to the
                                    ' file name without regard to case. The first match is
                                    ' selected across all columns and scrolled to the top. If
                                    ' nothing matches, the grid is left unchanged.
                                    For ii = 1 To frmMain.Grid_Dateiliste.Rows.Count - 1
                                        If LCase(frmMain.Grid_Dateiliste.GetData(ii, 0)) = LCase(tmpInfo(2)) Then
                                            frmMain.Grid_Dateiliste.Rows(ii).Selected = True
                                            frmMain.Grid_Dateiliste.Select(ii, 0, ii, frmMain.Grid_Dateiliste.Cols.Count - 1, True)
                                            frmMain.Grid_Dateiliste.TopRow = ii
                                            Exit For
                                        End If
                                    Next


                                Case "Track"
                                    frmMain.Tree_Datentraeger.SelectedNode = frmMain.Tree_Datentraeger.FindNodeByName(vDiskID)
                                    ' The track number is used directly as the grid row index; Val
                                    ' turns non-numeric text into 0, which selects row 0.
                                    frmMain.Grid_AudioTracks.Rows(CInt(Val(tmpInfo(1)))).Selected = True


                            End Select

                        End If

                    End If
                End If
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Once loading is complete, any mouse movement resets column 0 to Col0Width. NodeMouseMove
    ''' below does the same without checking LoadComplete.
    ''' </summary>
    Private Sub Tree_Suchergebnis_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_Suchergebnis.MouseMove
        If LoadComplete Then
            If Tree_Suchergebnis.Columns(0).Width.Absolute <> Col0Width Then
                Tree_Suchergebnis.Columns(0).Width.Absolute = Col0Width
            End If
        End If
    End Sub

    Private Sub Tree_Suchergebnis_NodeMouseEnter(ByVal sender As System.Object, ByVal e As TreeNodeMouseEventArgs) Handles Tree_Suchergebnis.NodeMouseEnter
        ' Nodes with one cell show their own text in the info label; nodes with more cells show
        ' the second cell's text.
        If e.Node.Cells.Count = 1 Then
            lbl_Info.Text = e.Node.Text
        Else
            lbl_Info.Text = e.Node.Cells(1).Text
        End If

        ' The tooltip registered for the node is attached to Bar1, then hidden and shown again, so
        ' it appears at the bar with the current node's content.
        Dim sti As SuperTooltipInfo = SuperTooltip2.SuperTooltipInfoTable(e.Node)

        SuperTooltip2.SetSuperTooltip(Bar1, sti)
        SuperTooltip2.HideTooltip()
        SuperTooltip2.ShowTooltip(Bar1)

        Bar1.RecalcLayout()
    End Sub

    Private Sub Tree_Suchergebnis_NodeMouseLeave(ByVal sender As System.Object, ByVal e As TreeNodeMouseEventArgs) Handles Tree_Suchergebnis.NodeMouseLeave
        lbl_Info.Text = ""
        Bar1.RecalcLayout()
    End Sub

    Private Sub Tree_Suchergebnis_NodeMouseMove(ByVal sender As System.Object, ByVal e As TreeNodeMouseEventArgs) Handles Tree_Suchergebnis.NodeMouseMove
        If Tree_Suchergebnis.Columns(0).Width.Absolute <> Col0Width Then
            Tree_Suchergebnis.Columns(0).Width.Absolute = Col0Width
        End If
    End Sub

    Private Sub btn_SucheAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SucheAbbrechen.Click
        btn_SucheAbbrechen.Enabled = False
    End Sub


    Private Sub SuperTooltip2_BeforeTooltipDisplay(ByVal sender As System.Object, ByVal e As SuperTooltipEventArgs) Handles SuperTooltip2.BeforeTooltipDisplay
        ' Setting Cancel does not stop the rest of this handler; the preview lookup below still
        ' runs.
        e.Cancel = CUsettings.ErweitertSuche.HideToolTipps Or CUsettings.ToolTipps.DisabledAll

        ' A body image narrower than 80 pixels means no preview has been loaded yet, so a wider
        ' image skips the database lookup.
        If e.TooltipInfo.BodyImage.Width < 80 Then
            Dim CurNode As Node = Nothing
            Try
                CurNode = e.Source
            Catch ex As Exception

            End Try

            If CurNode Is Nothing Then Exit Sub


            ' Only tags that split into exactly three parts with the kind "File" are looked at for
            ' previews.
            Dim CellInfo() As String = Split(CurNode.TagString, "|", , CompareMethod.Binary)

            If CellInfo.Length = 3 Then
                If CellInfo(0) = "File" Then
                    ' The extension is the text after the last dot. A name without a dot is
                    ' compared as a whole.
                    Dim tmp_Info() As String = Split(CellInfo(2), ".", , CompareMethod.Binary)
                    Select Case LCase(tmp_Info(UBound(tmp_Info)))
                        Case "psd", "pcx", "tif", "tga", "jpg", "png", "bmp", "gif"
                            Dim tmp_DiskID As String = ""
                            Try
                                tmp_DiskID = CurNode.Parent.Name
                            Catch ex As Exception

                            End Try

                            If tmp_DiskID <> "" Then
                                ' Each disc has its own database file, named after the disc ID
                                ' with ".dscdb", and its path is put in place of %DB% in the
                                ' connection string template.
                                Dim tmp_DBsrc As String = GlobalSettings.Ordner_Datenbank & tmp_DiskID & ".dscdb"

                                If IO.File.Exists(tmp_DBsrc) Then

                                    Dim oConn As New OleDb.OleDbConnection(Replace(Files_oConnConStr, "%DB%", tmp_DBsrc))
                                    Dim oCmd As New OleDb.OleDbCommand

                                    oCmd.Connection = oConn
                                    Dim oreader As OleDb.OleDbDataReader = Nothing
                                    Try
                                        oConn.Open()

                                        ' OleDb binds the ? placeholders by position, so the
                                        ' AddWithValue calls must stay in the same order as
                                        ' DiskID, Ordner and Dateiname.
                                        oCmd.CommandText = "SELECT Nmmr, PrevExist FROM DiskFiles WHERE DiskID=? AND Ordner=? AND Dateiname=?"
                                        oCmd.Parameters.AddWithValue("@DiskID", tmp_DiskID)
                                        oCmd.Parameters.AddWithValue("@Ordner", CellInfo(1))
                                        oCmd.Parameters.AddWithValue("@Dateiname", CellInfo(2))

                                        oreader = oCmd.ExecuteReader
                                        ' The result of Read is not checked. If no row matches,
                                        ' the GetValue calls below throw, are caught, and leave
                                        ' Nmmr 0 and PrevExist False, so no preview is shown.
                                        oreader.Read()

                                        Dim tmp_Nmmr As Double = 0

                                        Try
                                            tmp_Nmmr = oreader.GetValue(oreader.GetOrdinal("Nmmr"))
                                        Catch ex As Exception

                                        End Try

                                        Dim tmp_PrevExist As Boolean = False
                                        Try
                                            ' A preview counts as existing only when the PrevExist
                                            ' field equals 1.
                                            tmp_PrevExist = oreader.GetValue(oreader.GetOrdinal("PrevExist")) = 1
                                        Catch ex As Exception

                                        End Try
                                        ' The reader and connection are closed here, and the
                                        ' Finally block closes and disposes them again on every
                                        ' path.
                                        oreader.Close()

                                        oConn.Close()
                                        oConn.Dispose()

                                        If tmp_PrevExist = True And tmp_Nmmr > 0 Then
                                            ' Previews are cached as CacheOrdner\Media\<disc
                                            ' ID>\<Nmmr>.jpg, where Nmmr is written as a whole
                                            ' number without separators, so 42 gives "42.jpg". A
                                            ' missing file is first extracted through
                                            ' Entpacke_AusExtended.
                                            If Not IO.File.Exists(CacheOrdner & "Media\" & tmp_DiskID & "\" & Format(tmp_Nmmr, "###########0") & ".jpg") Then
                                                WP.Entpacke_AusExtended(tmp_DiskID, Format(tmp_Nmmr, "###########0") & ".jpg", 3)
                                            End If

                                            If IO.File.Exists(CacheOrdner & "Media\" & tmp_DiskID & "\" & Format(tmp_Nmmr, "###########0") & ".jpg") Then
                                                ' The image is cloned so the tooltip keeps its own
                                                ' copy after the PictureBox that loaded it is
                                                ' disposed.
                                                Dim CP As New PictureBox
                                                CP.Load(CacheOrdner & "Media\" & tmp_DiskID & "\" & Format(tmp_Nmmr, "###########0") & ".jpg")
                                                e.TooltipInfo.BodyImage = CP.Image.Clone
                                                CP.Dispose()
                                            End If
                                        End If
                                    Finally
                                        If oreader IsNot Nothing Then oreader.Close()
                                        oCmd.Dispose()
                                        oConn.Dispose()
                                    End Try
                                End If
                            End If
                    End Select
                End If
            End If
        End If

    End Sub

    Private Sub chk_DisablTooltipps_CheckedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles chk_DisablTooltipps.CheckedChanged
        ' The LoadComplete guard stops the check box from being set during form loading and
        ' writing the settings back.
        If LoadComplete Then
            CUsettings.ErweitertSuche.HideToolTipps = chk_DisablTooltipps.Checked
            WP.Save_CU_Settings("")
        End If
    End Sub

    Private Sub frm_SucheErweitert_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' Every move of the form checks again that it is still visible on screen.
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        WP.HilfeOeffnen("Suche_Erweitert")
    End Sub

    Private Sub btn_OpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OpenFile.Click
        Gehezu_Suchergebnis(True)
    End Sub

    Private Sub btn_Gehezu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Gehezu1.Click
        Gehezu_Suchergebnis(False)
    End Sub

    Private Sub btn_Gehezu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Gehezu2.Click
        Gehezu_Suchergebnis(False)
    End Sub


    Private Sub SuperTooltip1_BeforeTooltipDisplay(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTooltipEventArgs) Handles SuperTooltip1.BeforeTooltipDisplay
        ' This second tooltip component follows only the global switch, not the extended search's
        ' own hide setting.
        e.Cancel = CUsettings.ToolTipps.DisabledAll
    End Sub


    ''' <summary>
    ''' All texts come from LangTxt by number. The window title and LabelX24 share text 1405.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = LangTxt(1405)
        LabelX24.Text = LangTxt(1405)
        LabelX15.Text = LangTxt(746)
        txt_Benutzersuche.ButtonCustom.Text = LangTxt(1409)
        txt_Benutzersuche.WatermarkText = LangTxt(747)
        ExpandablePanel_Suchoptionen.TitleText = LangTxt(1406)
        chk_Suchen_GanzesWort.Text = LangTxt(749)
        chk_Suchen_Dokumentvorschauen.Text = LangTxt(750)
        chk_Suchen_Alles.Text = LangTxt(751)
        chk_Suchen_NurSpalten.Text = LangTxt(752)
        chk_Suchen_Spalte_Bez.Text = LangTxt(753)
        chk_Suchen_Spalte_Notiz.Text = LangTxt(754)
        chk_Suchen_Spalte_Notizen.Text = LangTxt(755)
        chk_Suchen_Spalte_AufbewOrt.Text = LangTxt(756)
        chk_Suchen_Spalte_Nummer.Text = LangTxt(757)
        chk_Suchen_Spalte_DateienOrdner.Text = LangTxt(758)
        chk_Suchen_Spalte_Album.Text = LangTxt(759)
        chk_Suchen_Spalte_Interpret.Text = LangTxt(760)
        chk_Suchen_Spalte_Titel.Text = LangTxt(761)
        chk_Suchen_Spalte_ID3Tag.Text = LangTxt(762)
        chk_DisablTooltipps.Text = LangTxt(1407)
        LabelX1.Text = LangTxt(1408)
        btn_SucheAbbrechen.Text = LangTxt(1410)
        btn_Abbrechen.Text = LangTxt(1411)
        btn_OpenFile.Text = LangTxt(1412)
        btn_Gehezu1.Text = LangTxt(1413)
        btn_Gehezu2.Text = LangTxt(1414)
    End Sub

End Class
