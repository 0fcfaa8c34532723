' Fills the export grid Grid1 from one of two sources: audio CD records read from the DiskList
' table, or a copy of whichever file or track grid is visible in the main window. Each builder
' enables the cancel button, switches to the creation tab and fills Grid1 between BeginUpdate and
' EndUpdate. When it finishes, it clears the info label and switches to the output tab. The cancel
' button only disables itself; the audio CD loop reads that state after each album to stop early,
' and ShowInfo disables it the same way when the row count passes a limit. Option checkboxes and
' combos rebuild the preview through VorschauErstellen; navigation buttons do so only when they
' end up checked.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Microsoft.Win32
Imports TXTextControl
Imports C1.Win.C1FlexGrid
Imports C1.C1Report
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.OleDb

Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Erstellen"


#Region "AudioCDs"

    ''' <summary>
    ''' Saves the chosen audio CD options to the user settings and queries the albums. It writes one
    ''' grid row per album whose internTyp is 1, optionally followed by one row per track from that
    ''' disc's own database file. Afterwards it drops the columns whose option is unchecked and
    ''' auto-sizes the grid.
    ''' </summary>
    Private Sub Erstellen_AudioCD()
        btn_ErstellenAbbrechen.Enabled = True
        Me.TabControl1.SelectedTab = Me.TabItem_Erstellen
        ' Lets the tab switch and the enabled cancel button paint before the long query loop
        ' blocks the UI thread.
        My.Application.DoEvents()

        btn_ErstellenAbbrechen.Focus()
        ' cbo_Kate3 must have a selection here, because SelectedItem.ToString is called on it
        ' directly.
        CUsettings.DruckenExport.MusikCDs.LastKate = cbo_Kate3.SelectedItem.ToString

        '#######################

        CUsettings.DruckenExport.MusikCDs.AlbumInterpret = chkA_AlbumInterpret.Checked
        CUsettings.DruckenExport.MusikCDs.Kategorie = chkA_Kategorie.Checked
        CUsettings.DruckenExport.MusikCDs.Genre = chkA_Genre.Checked
        CUsettings.DruckenExport.MusikCDs.Jahr = chkA_Jahr.Checked
        CUsettings.DruckenExport.MusikCDs.ABW = chkA_AufBewOrt.Checked
        CUsettings.DruckenExport.MusikCDs.Notiz = chkA_Notiz.Checked
        CUsettings.DruckenExport.MusikCDs.Nr = chkA_Nummer.Checked
        CUsettings.DruckenExport.MusikCDs.ArchivDatum = chkA_Datum.Checked
        CUsettings.DruckenExport.MusikCDs.Titelliste = chkA_TitelListe.Checked

        CUsettings.DruckenExport.Bereich = 2
        WP.Save_CU_Settings("")


        ' DiskID and internTyp are always selected because the loop needs them to filter rows and
        ' to locate the per-disc file; ACAlbum feeds column 0 and the ORDER BY. Each optional
        ' field is added only when its box is checked, and the loop reads a field only under the
        ' same check, so GetOrdinal never asks for an unselected column. Example: only Genre and
        ' Jahr checked gives "DiskID, internTyp, ACAlbum, ACGenre, ACYear".
        Dim strFeldnamen As String
        strFeldnamen = "DiskID, internTyp, ACAlbum" _
            & If(chkA_AlbumInterpret.Checked = True, ", ACArtist", "") _
            & If(chkA_Kategorie.Checked = True, ", KateID", "") _
            & If(chkA_Genre.Checked = True, ", ACGenre", "") _
            & If(chkA_Jahr.Checked = True, ", ACYear", "") _
            & If(chkA_AufBewOrt.Checked = True, ", Aufbewahrung", "") _
            & If(chkA_Notiz.Checked = True, ", ACNote", "") _
            & If(chkA_Nummer.Checked = True, ", DNo1", "") _
            & If(chkA_Datum.Checked = True, ", ArchivDatum", "")

        With Grid1
            .BeginUpdate()
' Retry target used when auto-sizing fails; everything from here down, including the database
' query, is redone on a reset grid while the earlier BeginUpdate stays in effect.
TryAgain:
            With .Rows
                .Fixed = 1
                ' Count 1 leaves only the header row, discarding rows from a previous build or
                ' retry; the Min/MaxSize limits bound the heights AutoSizeRows may choose.
                .Count = 1
                .MaxSize = 52
                .MinSize = 21
            End With
            With .Cols
                .Fixed = 0
                ' Always twelve columns in a fixed layout: 0 album, 1 to 8 the optional disc
                ' fields, 9 to 11 track number, title and duration.
                .Count = 12
                .MaxSize = 400
                .MinSize = 20
            End With


            ' Wipes data and styles left from a previous build before the headers are written.
            .Clear(ClearFlags.All)
            ' Header captions reuse the checkbox texts so the grid matches the form's language.
            .SetData(0, 0, chkA_Album.Text, True)
            .SetData(0, 1, chkA_AlbumInterpret.Text, True)
            .SetData(0, 2, chkA_Kategorie.Text, True)
            .SetData(0, 3, chkA_Genre.Text, True)
            .SetData(0, 4, chkA_Jahr.Text, True)
            .SetData(0, 5, chkA_AufBewOrt.Text, True)
            .SetData(0, 6, chkA_Notiz.Text, True)
            .SetData(0, 7, chkA_Nummer.Text, True)
            .SetData(0, 8, chkA_Datum.Text, True)

            .SetData(0, 9, "Spur", True)
            .SetData(0, 10, "Titel", True)
            .SetData(0, 11, "Dauer", True)

            ' Columns get names so they can later be removed by name; removing by index would
            ' shift the positions of every column to the right after each removal.
            .Cols(0).Name = "NAME_00"
            .Cols(1).Name = "NAME_01"
            .Cols(2).Name = "NAME_02"
            .Cols(3).Name = "NAME_03"
            .Cols(4).Name = "NAME_04"
            .Cols(5).Name = "NAME_05"
            .Cols(6).Name = "NAME_06"
            .Cols(7).Name = "NAME_07"
            .Cols(8).Name = "NAME_08"
            .Cols(9).Name = "NAME_09"
            .Cols(10).Name = "NAME_10"
            .Cols(11).Name = "NAME_11"

            .Cols("NAME_09").TextAlign = TextAlignEnum.RightCenter
            .Cols("NAME_11").TextAlign = TextAlignEnum.RightCenter

            Dim Conn As New OleDbConnection(oConnConStr)
            Dim comm As New OleDbCommand
            comm.Connection = Conn
            Dim rs As OleDb.OleDbDataReader = Nothing
            ' The selected category's Tag is spliced verbatim between the table name and ORDER BY,
            ' so it must hold a SQL fragment that is valid at that spot for DiskList.
            Dim comboItem As DevComponents.Editors.ComboItem = CType(cbo_Kate3.SelectedItem, DevComponents.Editors.ComboItem)
            comm.CommandText = "SELECT " & strFeldnamen & " FROM DiskList " + comboItem.Tag + " ORDER BY ACAlbum ASC"

            Try
                Conn.Open()
                rs = comm.ExecuteReader()
                Dim lngRow As Integer
                Dim lngIndex As Integer
                Dim strName As String
                Dim datDatum As DateTime
                Dim lngI As Integer
                Do While rs.Read = True
                    ' Rows whose internTyp is not 1 are skipped entirely; Val returns 0 for
                    ' non-numeric text, so such rows are skipped too.
                    If Val(rs.GetValue(rs.GetOrdinal("internTyp"))) = 1 Then

                        Dim Conn2 As OleDbConnection = Nothing
                        Dim cmdFiles As OleDbCommand = Nothing
                        Dim rsFiles As OleDb.OleDbDataReader = Nothing
                        If chkA_TitelListe.Checked = True Then
                            ' Each disc's tracks live in a separate database file named after its
                            ' DiskID in the database folder, substituted into the %DB% placeholder
                            ' of the file connection string. One connection is opened per album
                            ' and closed once its tracks are read.
                            Dim dbDatei As String = GlobalSettings.Ordner_Datenbank & rs.GetString(rs.GetOrdinal("DiskID")) & ".dscdb"
                            Conn2 = New OleDbConnection(Replace(Files_oConnConStr, "%DB%", dbDatei))
                            cmdFiles = New OleDbCommand
                            cmdFiles.Connection = Conn2
                            Conn2.Open()
                        End If

                        ' AddItem appends a row with the album in column 0, so the last row index
                        ' is that album's row.
                        .AddItem(Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("ACAlbum"))))
                        lngRow = .Rows.Count - 1

                        ' GetString is used for each selected text field, so those fields are
                        ' expected to hold non-null text values.
                        If chkA_AlbumInterpret.Checked = True Then .SetData(lngRow, 1, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("ACArtist"))), True)
                        If chkA_Kategorie.Checked = True Then
                            strName = ""
                            ' Category names come from the parallel lists Arr_KateID and
                            ' Arr_KateName; an ID not found leaves the cell empty.
                            lngIndex = Arr_KateID.IndexOf(rs.GetString(rs.GetOrdinal("KateID")))
                            If lngIndex > -1 Then strName = Arr_KateName.Item(lngIndex)
                            .SetData(lngRow, 2, strName, True)
                        End If
                        If chkA_Genre.Checked = True Then .SetData(lngRow, 3, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("ACGenre"))), True)
                        If chkA_Jahr.Checked = True Then .SetData(lngRow, 4, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("ACYear"))), True)
                        If chkA_AufBewOrt.Checked = True Then .SetData(lngRow, 5, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("Aufbewahrung"))), True)
                        If chkA_Notiz.Checked = True Then .SetData(lngRow, 6, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("ACNote"))), True)
                        If chkA_Nummer.Checked = True Then .SetData(lngRow, 7, Restore_Sonderzeichen(rs.GetString(rs.GetOrdinal("DNo1"))), True)
                        If chkA_Datum.Checked = True Then
                            datDatum = rs.GetDateTime(rs.GetOrdinal("ArchivDatum"))
                            ' The "g" format gives the general short date plus short time in the
                            ' current culture.
                            .SetData(lngRow, 8, Format(datDatum, "g"), True)
                        End If

                        If chkA_TitelListe.Checked = True Then
                            cmdFiles.CommandText = "SELECT ACTrackNo, ACTitle, ACDuration FROM DiskFiles ORDER BY ACTrackNo ASC"
                            rsFiles = cmdFiles.ExecuteReader()
                            Do While rsFiles.Read = True
                                ' Tracks with number 0 or less are skipped. Each kept track
                                ' becomes its own row with columns 0 to 8 empty, and lngRow
                                ' advances in step with AddItem. Example: an album on row 5 with
                                ' tracks 1 and 2 fills rows 6 and 7.
                                lngI = rsFiles.GetValue(rsFiles.GetOrdinal("ACTrackNo"))
                                If lngI > 0 Then
                                    lngRow = lngRow + 1
                                    .AddItem("")
                                    .SetData(lngRow, 9, Format(lngI, "") & ".", True)
                                    .SetData(lngRow, 10, Restore_Sonderzeichen(rsFiles.GetString(rsFiles.GetOrdinal("ACTitle"))), True)
                                    .SetData(lngRow, 11, Restore_Sonderzeichen(rsFiles.GetString(rsFiles.GetOrdinal("ACDuration"))), True)
                                End If
                            Loop
                            rsFiles.Close()
                        End If
                        ' Conn2 exists only when the track list is checked, so closing is tied to
                        ' the same condition.
                        If chkA_TitelListe.Checked = True Then
                            Conn2.Close()
                            Conn2.Dispose()
                        End If

                        ' DoEvents lets a click on the cancel button run. Its handler disables the
                        ' button, so the loop ends after the current album; rows already added
                        ' stay, and column pruning and sizing still run.
                        My.Application.DoEvents()
                        If btn_ErstellenAbbrechen.Enabled = False Then Exit Do
                    End If
                Loop
            Catch
                ' EndUpdate runs before rethrowing so a failed query does not leave the grid with
                ' painting suspended; Finally closes the reader and the main connection on both
                ' paths.
                .EndUpdate()
                Throw
            Finally
                If rs IsNot Nothing Then rs.Close()
                Conn.Close()
                Conn.Dispose()
            End Try

            ' Unchecked columns are removed by their fixed names, so the order of removal does not
            ' matter; the album column is always kept.
            If chkA_AlbumInterpret.Checked = False Then .Cols.Remove("NAME_01")
            If chkA_Kategorie.Checked = False Then .Cols.Remove("NAME_02")
            If chkA_Genre.Checked = False Then .Cols.Remove("NAME_03")
            If chkA_Jahr.Checked = False Then .Cols.Remove("NAME_04")
            If chkA_AufBewOrt.Checked = False Then .Cols.Remove("NAME_05")
            If chkA_Notiz.Checked = False Then .Cols.Remove("NAME_06")
            If chkA_Nummer.Checked = False Then .Cols.Remove("NAME_07")
            If chkA_Datum.Checked = False Then .Cols.Remove("NAME_08")
            If chkA_TitelListe.Checked = False Then
                .Cols.Remove("NAME_09")
                .Cols.Remove("NAME_10")
                .Cols.Remove("NAME_11")
            End If

            ' Failures of AutoSizeCols or AutoSizeRows are not reported. Either one sets blnErr,
            ' which sends control back to TryAgain to rebuild the whole grid from the database and
            ' size it again.
            Dim blnErr As Boolean = False
            Try
                .AutoSizeCols()
            Catch ex As Exception
                blnErr = True
            End Try

            Try
                .AutoSizeRows()
            Catch ex As Exception
                blnErr = True
            End Try

            If blnErr = True Then GoTo TryAgain

            .EndUpdate()

        End With
        lbl_Info.Text = ""
        ' Clears the status text and refreshes the bar layout.
        Bar1.RecalcLayout()

        Me.TabControl1.SelectedTab = Me.TabItem_Ausgabe
    End Sub

#End Region

#Region "Datei- und Trackliste"

    ''' <summary>
    ''' Copies whichever main-window grid is visible, either the file list or the audio tracks. It
    ''' copies the grid's shape, row heights and visibility, column widths and cell values, then
    ''' deletes the hidden columns and rows so Grid1 holds only what the user saw.
    ''' </summary>
    Private Sub Erstellen_DateiTrackliste()
        btn_ErstellenAbbrechen.Enabled = True
        Me.TabControl1.SelectedTab = Me.TabItem_Erstellen
        My.Application.DoEvents()

        Dim c_Datei As C1.Win.C1FlexGrid.C1FlexGrid = Nothing
        If frmMain.Grid_Dateiliste.Visible = True Then
            c_Datei = frmMain.Grid_Dateiliste
        Else
            c_Datei = frmMain.Grid_AudioTracks
        End If


        With Grid1
            .BeginUpdate()

            'Zeilen

            With .Rows
                ' Dimensions are matched first so the index loops below address source and target
                ' cells one to one.
                .Fixed = c_Datei.Rows.Fixed
                .Count = c_Datei.Rows.Count
            End With

            'Spalten
            With .Cols
                .Fixed = c_Datei.Cols.Fixed
                .Count = c_Datei.Cols.Count
            End With

            'Daten

            'Clear
            .Clear(ClearFlags.All)
            ' Names of hidden source columns are collected and removed only after copying;
            ' removing them inside the loop would shift the indexes used to read c_Datei.
            Dim arrResort As New System.Collections.ArrayList

            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).Height = c_Datei.Rows(i).Height
                .Rows(i).Visible = c_Datei.Rows(i).Visible
                For Ii As Integer = 0 To .Cols.Count - 1
                    ' Column names, widths and hidden-column notes are set once, during the pass
                    ' over row 0.
                    If i = 0 Then
                        ' The nine-digit padded index gives each column a unique name, for example
                        ' index 3 becomes "CL000000003". Later removals by name therefore stay
                        ' correct as other columns disappear.
                        .Cols(Ii).Name = "CL" & Format(Ii, "000000000")
                        If c_Datei.Cols(Ii).Visible = False Then arrResort.Add("CL" & Format(Ii, "000000000"))
                        .Cols(Ii).Width = c_Datei.Cols(Ii).Width
                    End If
                    ' Only cell values are copied here; source formatting is not carried over
                    ' beyond row heights, row visibility and column widths.
                    .SetData(i, Ii, c_Datei.GetData(i, Ii), True)
                Next
            Next

            If arrResort.Count > 0 Then
                For i As Integer = 0 To arrResort.Count - 1
                    .Cols.Remove(arrResort(i))
                Next
            End If

            ' The loop's end bound is evaluated once, so after removals i can run past the current
            ' row count. The range guard skips those indexes, and i -= 1 rechecks the row that
            ' slid into slot i. Example: five rows with rows 2 and 3 hidden: remove 2, recheck 2
            ' (old 3), remove it, recheck 2 (old 4), then indexes 3 and 4 fail the guard.
            For i As Integer = 0 To .Rows.Count - 1
                If i > -1 And i < .Rows.Count Then
                    If .Rows(i).Visible = False Then
                        .Rows.Remove(i)
                        i -= 1
                    End If
                End If
            Next

            .EndUpdate()

        End With
        lbl_Info.Text = ""
        Bar1.RecalcLayout()
        Me.TabControl1.SelectedTab = Me.TabItem_Ausgabe
    End Sub

#End Region

    ''' <summary>
    ''' Shows the current row count in both info labels, wrapped in language texts 1150 and 1151,
    ''' with grouped digits. For example, 1234567 shows as "1,234,567" under a culture whose group
    ''' separator is a comma.
    ''' </summary>
    Private Sub ShowInfo()
        Dim _RowsCount As Integer
        With Grid1
            _RowsCount = .Rows.Count
        End With

        lbl_Info.Text = GB_Helper.LangTxt(1150) & " " & Format(_RowsCount, "###,###,###,###,##0") & " " & GB_Helper.LangTxt(1151)
        lbl_Info2.Text = GB_Helper.LangTxt(1150) & " " & Format(_RowsCount, "###,###,###,###,##0") & " " & GB_Helper.LangTxt(1151)

        ' Above 1,045,000 rows the cancel button is disabled, which the audio CD loop treats as a
        ' stop request, and language text 1152 is stored in its Tag.
        If _RowsCount > 1045000 Then
            btn_ErstellenAbbrechen.Enabled = False
            btn_ErstellenAbbrechen.Tag = GB_Helper.LangTxt(1152)
        End If

        ' Lets the updated labels paint while a build is still running.
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Only disables the button; a running build notices at its next check of Enabled.
    ''' </summary>
    Private Sub btn_ErstellenAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ErstellenAbbrechen.Click
        btn_ErstellenAbbrechen.Enabled = False
    End Sub


#End Region

#Region "Checkboxen"

    ''' <summary>
    ''' Panel2 follows this checkbox's state before the preview is rebuilt.
    ''' </summary>
    Private Sub chkD_OrdnerDateien_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_OrdnerDateien.CheckedChanged
        Panel2.Enabled = chkD_OrdnerDateien.Checked
        VorschauErstellen()
    End Sub

    ''' <summary>
    ''' This and each following option handler only rebuild the preview, so any option change is
    ''' reflected immediately.
    ''' </summary>
    Private Sub cbo_Kate1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Kate1.SelectedIndexChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_Typ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_Typ.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_Kategorie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_Kategorie.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_Nummer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_Nummer.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_AufbewOrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_AufbewOrt.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_Notiz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_Notiz.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkU_Datum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkU_Datum.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub cbo_Kate2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Kate2.SelectedIndexChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Bezeichnung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Bezeichnung.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Typ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Typ.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Kategorie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Kategorie.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Nummer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Nummer.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_AufbewOrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_AufbewOrt.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Notiz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Notiz.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Datum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Datum.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Ordnerstruktur_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Ordnerstruktur.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Dateiname_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Dateiname.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Groesse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Groesse.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Dateidatum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Dateidatum.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Attribute_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Attribute.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Dauer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Dauer.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_ID3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_ID3.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkD_Abmessungen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkD_Abmessungen.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub cbo_Kate3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Kate3.SelectedIndexChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Album_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Album.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_AlbumInterpret_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_AlbumInterpret.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Kategorie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Kategorie.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Genre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Genre.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Jahr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Jahr.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_AufBewOrt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_AufBewOrt.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Notiz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Notiz.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Nummer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Nummer.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_Datum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_Datum.CheckedChanged
        VorschauErstellen()
    End Sub
    Private Sub chkA_TitelListe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkA_TitelListe.CheckedChanged
        VorschauErstellen()
    End Sub

#End Region

#Region "Basic Navigation"

    ''' <summary>
    ''' A navigation click rebuilds the preview only when the clicked button ends up checked.
    ''' </summary>
    Private Sub navBtn_Uebersicht_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtn_Uebersicht.Click
        If navBtn_Uebersicht.Checked = True Then VorschauErstellen()
    End Sub

    Private Sub navBtn_Datentraeger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtn_Datentraeger.Click
        If navBtn_Datentraeger.Checked = True Then VorschauErstellen()
    End Sub

    Private Sub navBtn_AudioCDs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtn_AudioCDs.Click
        If navBtn_AudioCDs.Checked = True Then VorschauErstellen()
    End Sub

    Private Sub navBtn_Dateiliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBtn_Dateiliste.Click
        If navBtn_Dateiliste.Checked = True Then VorschauErstellen()
    End Sub

#End Region

End Class
