' Loads cached extension icons into the 16-pixel image list, deletes selected file records from a
' disk database and the file grid, switches the interface language, and applies translated texts
' to the main form. Deletion works from ArrDelFileList, whose entries are "¦"-separated strings:
' the first field names the database file, the second the record number and the third the file
' name. The combined delete handler asks once and then calls folder deletion before file deletion,
' passing False so neither asks again. A language switch saves the choice to settings and the
' registry. It then calls ClearLangTexte before SetMainLangTexte, sets JetztDBInfoErstellen, and
' rebuilds the categories and the filter list in that order.
Option Explicit On
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports Leadtools
Imports Leadtools.Codecs
Imports Xceed.Zip
Imports C1.Win.C1Chart


Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Strukturen"
    ''' <summary>
    ''' Holds a name and a description string together as one value.
    ''' </summary>
    Structure Extension
        Dim Name As String
        Dim Description As String
    End Structure

#End Region

#Region "Icons aus Cache laden"

    ''' <summary>
    ''' Scans only the top level of CacheOrdner\Ext\ for files ending in "_16p.png" and adds each
    ''' image to ImageList16. The key is the file name in lowercase with the last 8 characters cut
    ''' off. For example, if FilenameOnly returns "Mp3_16p.png", Left keeps the first 11 - 8 = 3
    ''' characters and the key becomes "mp3". Nothing happens if the folder is missing or holds no
    ''' matching files.
    ''' </summary>
    Private Sub Lade_gecachte_Icons()
        If Directory.Exists(CacheOrdner & "Ext\") = True Then
            ' Starts as an empty array, so if GetFiles throws (the error is swallowed), the length
            ' check below sees zero and the loop is skipped.
            Dim TotalFiles(-1) As String
            Try
                TotalFiles = Directory.GetFiles(CacheOrdner & "Ext\", "*" & "_16p.png", SearchOption.TopDirectoryOnly)
            Catch ex As Exception
            End Try
            If Not TotalFiles Is Nothing AndAlso TotalFiles.Length > 0 Then
                Dim PicExt As New PictureBox

                For XC = 0 To UBound(TotalFiles)
                    ' Repeats the suffix test in lowercase, so only names whose last 8 characters
                    ' match "_16p.png" in any letter case are used.
                    If LCase(Strings.Right(TotalFiles(XC), 8)) = "_16p.png" Then
                        Dim f As String = GBFF.FilenameOnly(TotalFiles(XC), False)
                        ' Removing 8 characters assumes the name still ends in the suffix, which
                        ' the test above guarantees.
                        f = (LCase(Strings.Left(f, Len(f) - 8)))
                        Try
                            ' One PictureBox is reused to load every file. The image is cloned so
                            ' the list keeps its own copy after the box loads the next file or is
                            ' disposed. Any error while loading or adding skips only that file.
                            PicExt.Load(TotalFiles(XC))
                            ImageList16.Images.Add(f, PicExt.Image.Clone)

                        Catch ex As Exception
                        End Try
                    End If
                Next
                ' The loader is released once, after all files are processed.
                PicExt.Dispose()
            End If
        End If
    End Sub
#End Region


    Private Sub btn_RefreshThisTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefreshThisTree.Click
        ' Reloads the folder tree below the node currently selected in the disk tree.
        OrdnerlisteTreeLaden(Tree_Datentraeger.SelectedNode)
    End Sub

#Region "Dateien, Ordner Löschen"
    ''' <summary>
    ''' Sicherheitsfrage defaults to True for button clicks. Callers such as the combined delete
    ''' pass False to skip the question. Every entry is deleted from the one database named in the
    ''' first entry. The method returns silently if the list is empty or that database file does not
    ''' exist.
    ''' </summary>
    Private Sub btn_DateiLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs, Optional Sicherheitsfrage As Boolean = True) Handles btn_DateiLoeschen.Click
        If ArrDelFileList.Count <= 0 Then Exit Sub
        Dim Dbase_temp As String
        Dim d() As String
        ' For an entry such as "Disk01¦1234¦a.txt", field 0 gives the path Ordner_Datenbank &
        ' "Disk01.dscdb".
        d = Split(CStr(ArrDelFileList.Item(0)), "¦")
        Dbase_temp = GlobalSettings.Ordner_Datenbank & d(0) & ".dscdb"
        If Not File.Exists(Dbase_temp) = True Then Exit Sub
        ' Starts as Yes, so when no question is asked the deletion proceeds.
        Dim msgres As MsgBoxResult = MsgBoxResult.Yes
        If Sicherheitsfrage = True Then msgres = GBFunc.GBmsg(LangTxt(892), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
        If msgres <> MsgBoxResult.Yes Then Exit Sub
        ' Grid redraw stays suspended for all removals. The Finally block restores it and closes
        ' the connection even if a DELETE throws.
        Me.Grid_Dateiliste.BeginUpdate()
        ' The connection string template carries a %DB% placeholder that is replaced with the
        ' database path.
        Dim Files_oConn As New OleDb.OleDbConnection(Replace(Files_oConnConStr, "%DB%", Dbase_temp))
        Try
            Dim Files_oComm As New OleDb.OleDbCommand
            Files_oComm.Connection = Files_oConn
            Files_oConn.Open()

            For fc As Integer = 0 To ArrDelFileList.Count - 1
                Dim d1() As String = Split(CStr(ArrDelFileList.Item(fc)), "¦")
                ' Entries with an empty number field are skipped, and no DELETE is run for them.
                If d1(1) <> "" Then
                    ' Val reads the leading numeric part, so "1234" gives 1234 and "12abc" gives
                    ' 12.
                    Dim NNMMRR As Double = Val(d1(1))
                    Dim Name As String = d1(2)
                    ' The format renders the number as plain digits, with no grouping and no
                    ' decimals. For example, 1234 becomes "1234".
                    Files_oComm.CommandText = "DELETE FROM DiskFiles WHERE Nmmr=" & Format(NNMMRR, "##############0")
                    Files_oComm.ExecuteNonQuery()
                    ' Compares each row's user data in the NAME_0 column with the record number
                    ' formatted as text.
                    For g = 0 To Grid_Dateiliste.Rows.Count - 1
                        'Suchen nach der gelöschten Nummer:
                        If Grid_Dateiliste.GetUserData(g, getColNoFromName("NAME_0")) = Format(NNMMRR, "") Then
                            ' Only the first matching row is removed. Leaving the loop at once
                            ' also avoids indexing past rows that shifted up after the removal.
                            Grid_Dateiliste.RemoveItem(g)
                            Exit For
                        End If
                    Next
                End If
            Next
        Finally
            Files_oConn.Close()
            Files_oConn.Dispose()


            Me.Grid_Dateiliste.EndUpdate()
        End Try

    End Sub
    ''' <summary>
    ''' Returns early when neither list has entries. Otherwise it asks a single question before any
    ''' deletion runs.
    ''' </summary>
    Private Sub btn_OrdnerDateienLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OrdnerDateienLoeschen.Click
        If ArrDelFileList.Count + ArrDelFolderList.Count <= 0 Then
            Exit Sub
        End If
        If GBFunc.GBmsg(LangTxt(893), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor appear before the deletion work blocks the form.
            My.Application.DoEvents()
            ' Folders are handled first. False is passed in the same position as the file
            ' handler's confirmation flag.
            If ArrDelFolderList.Count > 0 Then mnu_OrdnerLoeschen2_Click(Nothing, Nothing, False)
            ' Runs only if file entries remain after the folder step, and passes False so no
            ' second question appears.
            If ArrDelFileList.Count > 0 Then btn_DateiLoeschen_Click(Nothing, Nothing, False)
            Me.Cursor = Cursors.Default
        End If

    End Sub

#End Region

#Region "About anzeigen"
    ''' <summary>
    ''' Shows the About dialog modally and disposes it afterwards. Any error during disposal is
    ''' ignored.
    ''' </summary>
    Private Sub btn_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_About.Click
        Dim frmox As New frm_About
        frmox.ShowDialog(Me)
        Try
            frmox.Dispose()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Sprache wechseln"

    ''' <summary>
    ''' Stores "de" in the user settings and saves them. It sets the German flag on both language
    ''' buttons, checks both German menu entries and writes StartupLanguage to HKCU under RegCu. It
    ''' then rebuilds every language-dependent part of the form.
    ''' </summary>
    Private Sub btn_Sprache_Deutsch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sprache_Deutsch.Click
        CUsettings.Language = "de"
        WP.Save_CU_Settings("")
        btn_Sprache.Image = My.Resources.flag_germany
        btn_Sprache2.Image = My.Resources.flag_germany
        btn_Sprache_Deutsch.Checked = True
        btn_Sprache_Deutsch2.Checked = True
        GBReg.WriteString(GB_Helper.HKey.HKCU, RegCu, "StartupLanguage", "de")


        Me.Cursor = Cursors.WaitCursor
        ' Existing texts are cleared before SetMainLangTexte runs, so the new language is applied
        ' from scratch.
        ClearLangTexte()
        Me.Cursor = Cursors.WaitCursor
        Me.SetMainLangTexte()
        Me.Cursor = Cursors.WaitCursor
        ' The flag is set before the categories reload, so the code that reads it during that load
        ' sees it.
        JetztDBInfoErstellen = True
        Me.Cursor = Cursors.WaitCursor
        Kategorien_Laden()
        Me.Cursor = Cursors.WaitCursor
        ' The filter list is emptied first, so FilterlisteErstellen builds it anew rather than
        ' adding to old items.
        Lvw_DateiFilter.Items.Clear()
        FilterlisteErstellen()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same sequence as the German handler, using "en" and the UK flag.
    ''' </summary>
    Private Sub btn_Sprache_Englisch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sprache_Englisch.Click
        CUsettings.Language = "en"
        WP.Save_CU_Settings("")
        btn_Sprache.Image = My.Resources.flag_uk
        btn_Sprache2.Image = My.Resources.flag_uk
        btn_Sprache_Englisch.Checked = True
        btn_Sprache_Englisch2.Checked = True
        GBReg.WriteString(GB_Helper.HKey.HKCU, RegCu, "StartupLanguage", "en")


        Me.Cursor = Cursors.WaitCursor
        ClearLangTexte()
        Me.Cursor = Cursors.WaitCursor
        SetMainLangTexte()
        Me.Cursor = Cursors.WaitCursor
        JetztDBInfoErstellen = True
        Me.Cursor = Cursors.WaitCursor
        Kategorien_Laden()
        Me.Cursor = Cursors.WaitCursor
        Lvw_DateiFilter.Items.Clear()
        FilterlisteErstellen()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btn_Sprache_Deutsch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sprache_Deutsch2.Click
        ' The second German menu entry reuses the main handler, so both entries behave the same.
        btn_Sprache_Deutsch_Click(sender, e)
    End Sub

    Private Sub btn_Sprache_Englisch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sprache_Englisch2.Click
        ' The second English entry delegates to the main English handler.
        btn_Sprache_Englisch_Click(sender, e)
    End Sub

#End Region


    Private Sub btn_RefreshAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefreshAll.Click
        ' Reloads only the categories. Language texts and filters are left as they are.
        Kategorien_Laden()

    End Sub

    Private Sub btn_RestartAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RestartAdmin.Click
        ' The flag is set before Close, so it is already in place when the closing code runs.
        RestartAsAdmin = True
        Me.Close()
    End Sub

    Private Sub LabelX6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelX6.DoubleClick
        ' Uses the same Tag value "C" and the same text as the cancel button below, so
        ' double-clicking the label has the same effect as that button.
        LabelX6.Tag = "C"
        LabelX6.Text = LangTxt(813)
        ' Repaints the label at once while other work may still be busy.
        My.Application.DoEvents()
    End Sub

    Private Sub btn_OrdnerStrucktLadenAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OrdnerStrucktLadenAbbrechen.Click
        ' The cancel button disables itself, so it cannot be pressed a second time.
        btn_OrdnerStrucktLadenAbbrechen.Enabled = False
        LabelX6.Tag = "C"
        LabelX6.Text = LangTxt(813)
        My.Application.DoEvents()
    End Sub
    Private Sub lbl_Debug_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Debug_Info.Click
    End Sub

#Region "Hauptsprachelemente Übersetzen"
    ''' <summary>
    ''' Builds the tooltips first, then sets the title from the edition, then sets every caption and
    ''' watermark from LangTxt. Controls that share a function share one index, for example 653 for
    ''' all three backup buttons, so their texts always match.
    ''' </summary>
    Public Sub SetMainLangTexte()

        CreateSupertooltipps()

        ' There is no Case Else, so an edition not listed here keeps the current title.
        Select Case ProductSetting.EditionTyp
            Case EdiTp.Lite
                Me.Text = "EvlaTro v3 - Lite"
            Case EdiTp.Standard
                Me.Text = "EvlaTro v3 - Standard"
            Case EdiTp.Professional
                Me.Text = "EvlaTro v3 - Professional"
            Case EdiTp.Enterprise
                Me.Text = "EvlaTro v3 - Enterprise"
            Case EdiTp.Ultimate
                Me.Text = "EvlaTro v3 - Ultimate"
        End Select

        RibbonTabItem1.Text = LangTxt(651)
        RibbonTabItem3.Text = LangTxt(652)
        btn_Backup.Text = LangTxt(653)
        btn_Backup2.Text = LangTxt(653)
        btn_Backup4.Text = LangTxt(653)
        btn_Restore.Text = LangTxt(654)
        btn_Restore2.Text = LangTxt(654)
        btn_Restore3.Text = LangTxt(654)
        btn_ImportDSC2.Text = LangTxt(655)
        btn_ImportDSC22.Text = LangTxt(656)
        btn_Archivieren.Text = LangTxt(657)
        btn_Archivieren2.Text = LangTxt(658)
        btn_Kategorie_Neu.Text = LangTxt(659)
        mnu_Kategorie_Neu.Text = LangTxt(659)
        btn_Kategorie_Umbenennen.Text = LangTxt(660)
        mnu_Kategorie_Umbenennen.Text = LangTxt(660)
        btn_Kategorie_Loeschen.Text = LangTxt(661)
        mnu_Kategorie_Loeschen.Text = LangTxt(661)
        btn_ErweiterteSuche.Text = LangTxt(662)
        btn_ErweiterteSuche2.Text = LangTxt(663)
        btn_DateiFilterAnAus2.Text = LangTxt(664)
        btn_DriveIcon.Text = LangTxt(665)
        mnu_DriveIcon.Text = LangTxt(666)
        btn_DTLoeschen.Text = LangTxt(667)
        mnu_DTLoeschen.Text = LangTxt(667)
        mnu_MoveToKate.Text = LangTxt(668)
        btn_RefreshThisTree.Text = LangTxt(669)
        btn_AlleDatentraegerMarkieren.Text = LangTxt(670)
        Mnu_DrInfo.Text = LangTxt(671)
        mnu_OrdnerLoeschen.Text = LangTxt(672)
        mnu_OrdnerLoeschen2.Text = LangTxt(672)
        btn_OrdnerOeffnen.Text = LangTxt(673)
        btn_DateiOeffnen.Text = LangTxt(674)
        btn_DateiLoeschen.Text = LangTxt(675)
        btn_OrdnerDateienLoeschen.Text = LangTxt(676)
        btn_Untereinander.Text = LangTxt(677)
        btn_Nebeneinander.Text = LangTxt(678)
        btn_KeineVorschau.Text = LangTxt(679)
        mnu_Spalten.Text = LangTxt(680)
        btn_SP0.Text = LangTxt(681)
        btn_SP1.Text = LangTxt(682)
        btn_SP2.Text = LangTxt(683)
        btn_SP3.Text = LangTxt(684)
        btn_SP4.Text = LangTxt(685)
        btn_SP5.Text = LangTxt(686)
        btn_SP6.Text = LangTxt(687)
        btn_RowWordWrap.Text = LangTxt(688)
        btn_AutoSizeCols.Text = LangTxt(689)
        btn_RowWordWrap2.Text = LangTxt(688)
        btn_AutoSizeCols2.Text = LangTxt(689)
        btn_ResetColView.Text = LangTxt(690)
        btn_Drucken.Text = LangTxt(691)
        btn_Drucken2.Text = LangTxt(691)
        btn_RefreshAll.Text = LangTxt(692)
        btn_Hilfethemen.Text = LangTxt(693)
        btn_Hilfethemen2.Text = LangTxt(693)
        btn_Updateservice.Text = LangTxt(694)
        btn_About.Text = LangTxt(695)
        btn_RestartAdmin.Text = LangTxt(696)
        RibbonBar1.Text = LangTxt(697)
        RibbonBar_Kategorien.Text = LangTxt(698)
        RibbonBar4.Text = LangTxt(699)
        RibbonBar_Filter.Text = LangTxt(700)
        RibbonBar2.Text = LangTxt(701)
        RibbonBar3.Text = LangTxt(702)
        RibbonBar6.Text = LangTxt(703)
        RibbonBar9.Text = LangTxt(704)
        RibbonBar_Refresh.Text = LangTxt(705)
        RibbonBar5.Text = LangTxt(706)
        RibbonBar7.Text = LangTxt(707)
        btn_Optionen.Text = LangTxt(708)
        btn_Beenden.Text = LangTxt(709)
        NavBtn_Kategorien.Text = LangTxt(710)
        NavBtn_Filter.Text = LangTxt(711)
        NavBtn_Suchen.Text = LangTxt(712)
        LabelX7.Text = LangTxt(713)
        btn_OrdnerStrucktLadenAbbrechen.Text = LangTxt(714)
        LabelX1.Text = LangTxt(715)
        LabelX2.Text = LangTxt(716)
        LabelX3.Text = LangTxt(717)
        LabelX4.Text = LangTxt(718)
        LabelX5.Text = LangTxt(719)
        LabelX16.Text = LangTxt(720)
        txt_Bezeichnung.WatermarkText = LangTxt(721)
        txt_Aufbewahrungsort.WatermarkText = LangTxt(722)
        txt_DatentraegerNr.WatermarkText = LangTxt(723)
        txt_Datentraegernotiz.WatermarkText = LangTxt(724)
        txt_OrdnerNotiz.WatermarkText = LangTxt(725)
        LabelX8.Text = LangTxt(726)
        LabelX9.Text = LangTxt(727)
        LabelX12.Text = LangTxt(716)
        LabelX10.Text = LangTxt(728)
        LabelX11.Text = LangTxt(729)
        LabelX13.Text = LangTxt(718)
        LabelX14.Text = LangTxt(717)
        txt_AudioCD_Album.WatermarkText = LangTxt(730)
        txt_AudioCD_Interpret.WatermarkText = LangTxt(731)
        txt_AudioCD_Aufbewort.WatermarkText = LangTxt(722)
        txt_AudioCD_Genre.WatermarkText = LangTxt(732)
        txt_AudioCD_Jahr.WatermarkText = LangTxt(733)
        txt_AudioCD_Nummer.WatermarkText = LangTxt(723)
        txt_AudioCD_Notiz.WatermarkText = LangTxt(724)
        LabelX17.Text = LangTxt(734)
        PanelEx3.Text = LangTxt(735)
        lbl_InfoKeineVorschau.Text = LangTxt(736)
        btn_OpenForms.Text = LangTxt(737)
        btn_DateiFilterAnAus.Text = LangTxt(738)
        RibbonBar8.Text = LangTxt(739)
        btn_RefreshFilter.Text = LangTxt(740)
        PanelEx6.Text = LangTxt(741)
        btn_FilterLoeschen2.Text = LangTxt(742)
        btn_FilterEditCancel.Text = LangTxt(743)
        btn_FilterEditOK.Text = LangTxt(744)
        PanelEx5.Text = LangTxt(745)
        LabelX15.Text = LangTxt(746)
        txt_Benutzersuche.WatermarkText = LangTxt(747)
        ExpandablePanel_Suchoptionen.TitleText = LangTxt(748)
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
        PanelEx4.Text = LangTxt(763)

        'Workarround bis der Code gefunden wird für die Größenänderung gg Windows 7 Theme
        RibbonBar1.Width = 2000
        RibbonBar_Kategorien.Width = 2000
        RibbonBar4.Width = 2000
        RibbonBar_Filter.Width = 2000
        RibbonBar2.Width = 2000
        RibbonBar3.Width = 2000
        RibbonBar6.Width = 2000
        RibbonBar9.Width = 2000
        RibbonBar_Refresh.Width = 2000
        RibbonBar5.Width = 2000
        RibbonBar7.Width = 2000
        ' Layout is recalculated only after all texts and widths have changed, so the ribbon and
        ' the navigation pane reflect the new captions.
        RibbonControlMain.RecalcLayout()
        NavigationPane1.RecalcLayout()
    End Sub

#End Region


End Class
