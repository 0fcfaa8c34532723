' Rebuilds the file list pane for the node selected in Tree_Datentraeger, reading from a per-disk
' OleDb database named after the disk id in the node name. When SelectedDiskIsAudio is set, it
' fills Grid_AudioTracks with numbered track titles and durations. Otherwise it fills
' Grid_Dateiliste with one row per child folder node and then one row per file of that folder,
' adding notes, type and per-file icons, preview markers, media details and attribute styles. It
' then restores column widths, visibility and order from CUsettings.SpaltenSet, updates the column
' menu buttons and writes a summary into lbl_DateilisteInfo. While it runs,
' istDateiOrdnerListeLaden is set, AllowChanges is cleared and the wait cursor is shown.
Imports System.IO
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports Microsoft.Win32
Imports DevComponents.DotNetBar.Controls
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Drawing
Imports DevComponents.Editors

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "DateiOrdnerListeLaden"
    ''' <summary>
    ''' Exits to LLLEnd, which only clears the loading flag; the normal path restores the cursor and
    ''' AllowChanges just before it.
    ''' </summary>
    Private Sub DateiUndOrdnerListeLaden()
        ' When OrdnerNichtLaden is set nothing is rebuilt, and istDateiOrdnerListeLaden is left as
        ' it was.
        If OrdnerNichtLaden Then Exit Sub
        istDateiOrdnerListeLaden = True

        ' Stays False while the grids are rewritten; it is set back at the normal end and before
        ' the GoTo LLLEnd jumps taken on cancel or on a missing date part.
        AllowChanges = False
        Dim ThreadErr As Boolean = False

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Panel_ArchivInfo.Visible = False
        Panel_Mehrfachmarkierung.Visible = False

        ' Audio disks swap in the track grid and hide the file grid, the preview panel and the
        ' layout buttons, so the folder panel fills the space.
        If SelectedDiskIsAudio Then
            Grid_AudioTracks.Visible = True
            Table_AudioInfo.Visible = True

            Grid_Dateiliste.Visible = False
            Table_DRInfo.Visible = False

            mnu_Spalten.Enabled = False
            btn_RowWordWrap2.Enabled = False
            btn_KeineVorschau.Enabled = False
            btn_Untereinander.Enabled = False
            btn_Nebeneinander.Enabled = False

            ExpandableSplitter_DateienVorschau.Visible = False
            Panel_Vorschau.Visible = False
            Panel_DateienOrdner.Dock = DockStyle.Fill

            With Grid_AudioTracks
                .BeginUpdate()

                With .Rows
                    .MinSize = 18
                    .MaxSize = 50
                    ' One fixed row and a count of one leave only the header; AddItem appends each
                    ' track below it.
                    .Fixed = 1
                    .Count = 1
                End With

                With .Cols
                    .MinSize = 30
                    .MaxSize = 400
                    .Count = 3
                    .Fixed = 1
                End With

                ' Old cell contents are cleared before the header texts are written again.
                .Clear()
                .SetData(0, 1, LangTxt(1531))
                .SetData(0, 2, LangTxt(1532))

                .Cols(0).TextAlign = TextAlignEnum.RightCenter
                .Cols(1).TextAlign = TextAlignEnum.LeftCenter
                .Cols(2).TextAlign = TextAlignEnum.RightCenter

                Dim parentTrackfile As String
                Dim iPos As Integer
                Dim diskid As String

                ' The selected node's name starts with the disk id, which ends at the first "}".
                parentTrackfile = Tree_Datentraeger.SelectedNodes(0).Name
                If Strings.Right(parentTrackfile, 1) <> "\" Then parentTrackfile &= "\"

                ' Example: name "{ab}\Music" gets a trailing backslash, InStr finds "}" at 4, and
                ' diskid becomes "{ab}". With no "}", iPos is 0 and diskid is empty.
                iPos = InStr(parentTrackfile, "}")
                diskid = Strings.Left(parentTrackfile, iPos)


                ' Each disk has its own database file, Ordner_Datenbank & diskid & ".dscdb". If it
                ' is missing, the grid keeps only its header row.
                Dim cTrack As String = GlobalSettings.Ordner_Datenbank & diskid & ".dscdb"

                If File.Exists(cTrack) Then

                    ' The connection string template holds a %DB% placeholder that is replaced
                    ' with the database file path.
                    Dim oConn As OleDbConnection = New OleDbConnection(Replace(Files_oConnConStr, "%DB%", cTrack))
                    Dim oComm As OleDbCommand = New OleDbCommand

                    oComm.Connection = oConn

                    Dim odr As OleDbDataReader = Nothing

                    oConn.Open()

                    ' Tracks arrive sorted by ACTrackNo. The number shown is the running read
                    ' count z, not the stored track number.
                    oComm.CommandText = "SELECT ACTitle, ACDuration FROM DiskFiles ORDER BY ACTrackNo ASC"
                    odr = oComm.ExecuteReader()

                    Dim z As Integer = 0

                    While odr.Read()
                        z += 1
                        ' AddItem splits this tab-separated string into columns 0, 1 and 2 of a
                        ' new row.
                        Dim s = Format(z) & "." & vbTab & Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ACTitle"))) & vbTab & Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ACDuration")))
                        .AddItem(s)
                        ' z equals the new row's index, because row 0 is the header and each read
                        ' adds exactly one row.
                        .SetCellImage(z, 0, My.Resources.AudioSpur_16)
                    End While

                    odr.Close()
                    oConn.Close()
                    oConn.Dispose()
                End If

                .AutoSizeCols()
                .AutoSizeRows()
                .EndUpdate()
                ' The header row is subtracted so the label shows only the track count.
                lbl_DateilisteInfo.Text = Format(.Rows.Count - 1, "###0") & " " & LangTxt(815)
                .Rows.Fixed = 1
            End With

        Else

            ' A type filter set is built only when the filter button is checked and exactly one
            ' node is selected. An empty set leaves every file row visible.
            Dim AktuFilterSet As String = ""
            If btn_DateiFilterAnAus.Checked Then
                If Tree_Datentraeger.SelectedNodes.Count = 1 Then
                    NodeFiltern(Tree_Datentraeger.SelectedNode)
                    AktuFilterSet = getFilterSet()
                End If
            End If


            Dim DateienZaehler As Integer = 0
            Dim DateienSumme As Integer = 0
            Dim DateiNotizenZaehler As Integer = 0
            Dim VorschauZaehler As Integer = 0

            Grid_AudioTracks.Visible = False
            Table_AudioInfo.Visible = False

            Grid_Dateiliste.Visible = True
            Table_DRInfo.Visible = True

            mnu_Spalten.Enabled = True
            btn_RowWordWrap2.Enabled = True
            btn_KeineVorschau.Enabled = True
            btn_Untereinander.Enabled = True
            btn_Nebeneinander.Enabled = True

            ' Calls the handler of whichever preview layout button is checked, passing Nothing, so
            ' that layout is applied again after an audio disk may have hidden the preview panel.
            If btn_KeineVorschau.Checked Then btn_KeineVorschau_CheckedChanged(Nothing, Nothing)
            If btn_Nebeneinander.Checked Then btn_Nebeneinander_CheckedChanged(Nothing, Nothing)
            If btn_Untereinander.Checked Then btn_Untereinander_CheckedChanged(Nothing, Nothing)


            With Grid_Dateiliste

                .BeginUpdate()

                With .Rows

                    .MinSize = 18
                    .MaxSize = 50

                    Dim UnNodesCount As Integer = 0
                    ' Reading the child count throws when no node is selected; the selection is
                    ' then cleared and loading ends at LLLEnd.
                    Try
                        UnNodesCount = Tree_Datentraeger.SelectedNodes(0).Nodes.Count
                    Catch ex As Exception
                        Tree_Datentraeger.SelectedNodes.Clear()
                        GoTo LLLEnd
                    End Try

                    ' Rows are first sized to the header plus one per child folder node; file rows
                    ' are added later by raising Count.
                    .Count = 1 + UnNodesCount
                    .Fixed = 1

                End With

                With .Cols
                    .MinSize = 6
                    .MaxSize = 400

                    ' Column use below: 0 name, 1 size, 2 type, 3 date, 4 attributes, 5 preview or
                    ' media details, 6 notes.
                    .Count = 7

                End With

                .Clear()
                .SetData(0, 0, LangTxt(816))
                .SetData(0, 1, LangTxt(817))
                .SetData(0, 2, LangTxt(818))
                .SetData(0, 3, LangTxt(819))
                .SetData(0, 4, LangTxt(820))
                .SetData(0, 5, LangTxt(821))
                .SetData(0, 6, LangTxt(822))

                Try
                    .Cols(1).TextAlign = TextAlignEnum.RightTop
                    .Cols(3).TextAlign = TextAlignEnum.RightTop
                    .Cols(4).TextAlign = TextAlignEnum.RightTop
                Catch ex As Exception
                    Tree_Datentraeger.SelectedNodes.Clear()
                    Exit Sub
                End Try

                ' x is the grid row. Folder rows take rows 1 to n in the order of the child nodes.
                Dim x As Integer = 0
                For Each yNode As Node In Tree_Datentraeger.SelectedNodes(0).Nodes

                    x += 1
                    DateienZaehler += 1

                    ' The "FOLDER_" prefix in column 0's user data marks folder rows; the note
                    ' pass further down looks for it. File rows store their Nmmr number there
                    ' instead.
                    .SetUserData(x, 0, "FOLDER_" & yNode.Name)
                    .SetData(x, 0, yNode.Text)
                    ' The node image is cloned, so the grid holds its own copy.
                    .SetCellImage(x, 0, CType(yNode.Image.Clone, Image))

                    ' Archives are recognised by the trimmed, lower-cased name ending. For
                    ' example, "{x}\A.ZIP\" ends in ".zip\". Names shorter than five characters
                    ' count as folders.
                    If Len(yNode.Name) >= 5 Then
                        Select Case Strings.Right(LCase(Strings.Trim(yNode.Name)), 5)
                            Case ".zip\", ".rar\", ".cab\"
                                .SetData(x, 2, LangTxt(823)) 'Archiv
                            Case Else
                                .SetData(x, 2, LangTxt(824)) 'Ordner
                        End Select
                    Else
                        .SetData(x, 2, LangTxt(824)) 'Ordner
                    End If

                    ' A folder node's TagString holds "attributes|date|sort value". If it lacks the
                    ' date part, indexing throws and loading stops.
                    Dim pTag() As String = Split(yNode.TagString, "|")

                    ' CancelLoadNode is checked once per folder row. On cancel, drawing is resumed
                    ' and the cursor and AllowChanges are restored before jumping to LLLEnd.
                    If CancelLoadNode Then
                        .EndUpdate()
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        AllowChanges = True
                        GoTo LLLEnd
                    End If

                    Try
                        ' If the tag has no date part, pTag(1) throws and loading stops the same
                        ' way as on cancel.
                        .SetData(x, 3, pTag(1))
                    Catch ex As Exception
                        .EndUpdate()
                        Me.Cursor = System.Windows.Forms.Cursors.Default
                        AllowChanges = True
                        GoTo LLLEnd
                    End Try
                    .SetData(x, 4, pTag(0))
                    ' Column 3's user data gets the tag's third part as the date sort value.
                    .SetUserData(x, 3, pTag(2))

                    ' Styles cover columns 0 to Cols.Count-3 (0 to 4 with seven columns), so 5 and
                    ' 6 keep the default. When several letters are present, the later check wins,
                    ' because each SetCellStyle replaces the previous one: H over S over E over C.
                    If pTag(0).Contains("C") Then
                        For i As Integer = 0 To .Cols.Count - 3
                            .SetCellStyle(x, i, GridCS_Compressed)
                        Next
                    End If
                    If pTag(0).Contains("E") Then
                        For i As Integer = 0 To .Cols.Count - 3
                            .SetCellStyle(x, i, GridCS_Encrypted)
                        Next
                    End If
                    If pTag(0).Contains("S") Then
                        For i As Integer = 0 To .Cols.Count - 3
                            .SetCellStyle(x, i, GridCS_System)
                        Next
                    End If
                    If pTag(0).Contains("H") Then
                        For i As Integer = 0 To .Cols.Count - 3
                            .SetCellStyle(x, i, GridCS_Hidden)
                        Next
                    End If

                    ' Folder rows take the Visible state of their tree node.
                    .Rows(x).Visible = yNode.Visible
                Next


                ' Example: "{ab}\Music" becomes "{ab}\Music\", giving diskid "{ab}" and ordner
                ' "\Music\". The disk root "{ab}" gives ordner "\".
                Dim parentFolderPath As String = Tree_Datentraeger.SelectedNodes(0).Name
                If Strings.Right(parentFolderPath, 1) <> "\" Then parentFolderPath &= "\"

                Dim iPos As Integer = InStr(parentFolderPath, "}")
                Dim diskid As String = Strings.Left(parentFolderPath, iPos)
                Dim ordner As String = Strings.Right(parentFolderPath, Len(parentFolderPath) - iPos)
                ' Ensures a leading backslash. For example, "{ab}Music" yields "Music\", which
                ' becomes "\Music\".
                If Strings.Left(ordner, 1) <> "\" Then ordner = "\" & ordner

                Dim cDateinamen As String = GlobalSettings.Ordner_Datenbank & diskid & ".dscdb"
                If File.Exists(cDateinamen) Then

                    'Grid SMALL 16er Extraction
                    '--------------------------

                    WP.Extrahiere16erIcons_noThread(diskid)
                    ' The note box's Tag holds a WHERE clause for the current disk and the encoded
                    ' folder path.
                    txt_OrdnerNotiz.Tag = "WHERE DiskID='" & diskid & "' AND Ordner='" & Remove_Sonderzeichen(ordner, True, 0, False) & "'"

                    Dim oConn As OleDbConnection = New OleDbConnection(Replace(Files_oConnConStr, "%DB%", cDateinamen))
                    Dim oComm As OleDbCommand = New OleDbCommand
                    oComm.Connection = oConn
                    Dim odr As OleDbDataReader = Nothing

                    oConn.Open()

                    'Ordner-Notiz
                    '------------
                    oComm.CommandText = "SELECT Notiz FROM OrdnerNotizen WHERE DiskID=? AND Ordner=?"
                    ' Parameters are positional in OleDb, so they are added in the order of the ?
                    ' marks.
                    oComm.Parameters.Clear()
                    oComm.Parameters.AddWithValue("@DiskID", diskid)
                    oComm.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(ordner, True, 0, False))
                    Try
                        odr = oComm.ExecuteReader
                        ' With no matching row, GetString throws and the note becomes empty. If
                        ' the query itself fails, the text box keeps its previous text.
                        odr.Read()

                        Dim aktTxt = ""
                        Try
                            aktTxt = Restore_Sonderzeichen(odr.GetString(0))
                        Catch ex As Exception

                        End Try

                        odr.Close()

                        txt_OrdnerNotiz.Text = aktTxt
                    Catch ex As Exception

                    End Try

                    ' Second pass over the folder rows only, picked out by the "FOLDER_" prefix,
                    ' to load each subfolder's note into column 6.
                    For x = 1 To .Rows.Count - 1

                        If .GetUserData(x, 0) <> "" Then
                            If Len(.GetUserData(x, 0)) > 7 Then
                                If Strings.Left(.GetUserData(x, 0), 7) = "FOLDER_" Then
                                    ' "FOLDER_" plus the disk id is replaced by one backslash, and
                                    ' a trailing backslash is added when the result is longer than
                                    ' one character. Example: "FOLDER_{ab}Sub" becomes "\Sub" and
                                    ' then "\Sub\".
                                    Dim aktOrdner = Replace(.GetUserData(x, 0), "FOLDER_" & diskid, "\")
                                    If Len(aktOrdner) > 1 Then If Strings.Right(aktOrdner, 1) <> "\" Then aktOrdner &= "\"

                                    ' This lookup matches on Ordner alone, while the current
                                    ' folder's lookup also filters by DiskID.
                                    oComm.CommandText = "SELECT Notiz FROM OrdnerNotizen WHERE Ordner=?"
                                    oComm.Parameters.Clear()
                                    oComm.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(aktOrdner, True, 0, False))
                                    Dim aktTxt = ""
                                    ' Execute, read, close and store are guarded one by one, so a
                                    ' folder without a note row just gets an empty cell.
                                    Try
                                        odr = oComm.ExecuteReader
                                        odr.Read()
                                    Catch ex As Exception

                                    End Try
                                    Try
                                        aktTxt = Restore_Sonderzeichen(odr.GetString(0))
                                    Catch ex As Exception

                                    End Try
                                    Try
                                        odr.Close()
                                    Catch ex As Exception

                                    End Try
                                    ' Folder notes and file notes share DateiNotizenZaehler.
                                    If aktTxt <> "" Then DateiNotizenZaehler += 1

                                    Try
                                        .SetData(x, 6, aktTxt, True)
                                    Catch ex As Exception

                                    End Try


                                End If
                            End If
                        End If
                    Next

                    GBFunc.SpeicherbedarfMinimieren()

                    ' The file rows of this folder are counted first so the grid can grow once. If
                    ' the count fails, the connection is closed and file loading is skipped, but
                    ' the column layout at LLLroot is still restored.
                    oComm.CommandText = "SELECT COUNT(Ordner) FROM DiskFiles WHERE Ordner=?"
                    oComm.Parameters.Clear()
                    oComm.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(ordner, True, 0, False))
                    Dim NumFolders As Integer = 0
                    Try
                        odr = oComm.ExecuteReader
                        odr.Read()
                        NumFolders = Val(odr.Item(0))
                        odr.Close()
                    Catch ex As Exception
                        If odr IsNot Nothing Then odr.Close()
                        oConn.Close()
                        oConn.Dispose()
                        GoTo LLLroot
                    End Try

                    ' x continues after the last folder row, and Rows.Count grows by the counted
                    ' file rows.
                    x = .Rows.Count - 1
                    .Rows.Count += NumFolders

                    oComm.CommandText = "SELECT * FROM DiskFiles WHERE Ordner=?"
                    oComm.Parameters.Clear()
                    oComm.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(ordner, True, 0, False))
                    odr = oComm.ExecuteReader
                    While odr.Read()

                        x += 1
                        DateienSumme += 1

                        'Datei-Name
                        '----------
                        Try
                            ' If the name cannot be read, the loop ends; any rows already added
                            ' for later files stay empty.
                            .SetData(x, 0, Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("Dateiname"))))
                        Catch ex As Exception
                            Exit While
                        End Try


                        'Datei-Nr.
                        '----------
                        Dim aktNmmr As String = Format(odr.GetValue(odr.GetOrdinal("Nmmr")), "###########0")
                        ' The file number, formatted without separators, keys this file's cached
                        ' icon "<Nmmr>_16.png".
                        .SetUserData(x, 0, aktNmmr)


                        'Datei-Groesse
                        '-------------
                        Dim aktGroesse As Double = odr.GetValue(odr.GetOrdinal("Groesse"))
                        .SetData(x, 1, WP.FormatSpeicherplatz(aktGroesse, "#"))
                        ' Column 1 shows the formatted size, while its user data keeps the plain
                        ' byte count as digits.
                        .SetUserData(x, 1, Format(aktGroesse, "####################0"))

                        'Datei-Typ
                        '---------
                        Dim aktTyp As String = Trim(LCase(odr.GetString(odr.GetOrdinal("Extens"))))

                        ' The filter set is "|"-delimited. Example: with "|jpg|png|", a "jpg" row
                        ' stays visible and an "mp3" row is hidden. Folder rows are not affected.
                        If AktuFilterSet <> "" Then
                            .Rows(x).Visible = AktuFilterSet.Contains("|" & LCase(aktTyp) & "|")
                        End If

                        .SetData(x, 2, KlartextTypVonExtension(aktTyp))
                        .SetUserData(x, 2, aktTyp)

                        ' Extensions containing characters that are invalid in file names skip
                        ' icon extraction, because the dummy file "x.<ext>" could not be created.
                        If aktTyp.Contains("\") Or aktTyp.Contains("/") Or aktTyp.Contains("*") Or aktTyp.Contains(":") Or aktTyp.Contains("?") Or aktTyp.Contains("""") Or aktTyp.Contains("<") Or aktTyp.Contains(">") Or aktTyp.Contains("|") Then
                            'File existiert nicht

                        Else

                            ' Only extensions not yet in ImageList16 are processed: a dummy file
                            ' with that extension is written and passed to GBgetIcon.ExtractIcons
                            ' with a cache target and a session temp target.
                            If ImageList16.Images.ContainsKey(aktTyp) = False AndAlso aktTyp <> "" Then

                                File.WriteAllText(SessionTemp & "x." & aktTyp, "...")
                                GBgetIcon.ExtractIcons(SessionTemp & "x." & aktTyp, CacheOrdner & "Ext\" & aktTyp & "_16p.png", SessionTemp & aktTyp & "_32.png")

                                Try
                                    File.Delete(SessionTemp & "x." & aktTyp)
                                Catch ex As Exception

                                End Try

                                ' A PictureBox loads the cached PNG. A clone is added to
                                ' ImageList16 under the extension key, so later rows of the same
                                ' type skip extraction. A failed add, such as a duplicate key, is
                                ' ignored.
                                Dim pImage As New PictureBox

                                If File.Exists(CacheOrdner & "Ext\" & aktTyp & "_16p.png") Then
                                    pImage.Load(CacheOrdner & "Ext\" & aktTyp & "_16p.png")

                                    Try
                                        ImageList16.Images.Add(aktTyp, pImage.Image.Clone)
                                    Catch ex As Exception

                                    End Try

                                End If

                                pImage.Dispose()

                                Try
                                    ' The temp output written next to the cached file is removed
                                    ' again.
                                    File.Delete(SessionTemp & aktTyp & "_32.png")
                                Catch ex As Exception

                                End Try

                            End If

                        End If
                        ' Rows get the type icon, or the generic file image when the extension is
                        ' empty or extraction gave no icon.
                        If ImageList16.Images.ContainsKey(aktTyp) Then

                            Try
                                .SetCellImage(x, 0, CType(ImageList16.Images(aktTyp).Clone, Image))
                            Catch ex As Exception

                            End Try

                        Else

                            .SetCellImage(x, 0, My.Resources.Datei_16)

                        End If

                        'GridIcon
                        '--------
                        If DateiIconsSindExtrahiert = False Then
                            If Not File.Exists(CacheOrdner & "Media\" & diskid & "\" & aktNmmr & "_16.png") Then
                                WP.Entpacke_AusExtended(diskid, aktNmmr & "_16.png", 2)
                            End If
                        End If
                        ' A cached per-file icon replaces the type icon. The Using block disposes
                        ' the image loaded with FromFile after cloning, which releases its lock on
                        ' the file.
                        If File.Exists(CacheOrdner & "Media\" & diskid & "\" & aktNmmr & "_16.png") Then
                            Try
                                Using aGeladen As Image = Image.FromFile(CacheOrdner & "Media\" & diskid & "\" & aktNmmr & "_16.png")
                                    .SetCellImage(x, 0, CType(aGeladen.Clone, Image))
                                End Using
                            Catch ex As Exception

                            End Try

                        Else

                            Try
                                ' Without a cached icon, the row's current image is saved under
                                ' that name, so the next load finds it. Errors, such as a missing
                                ' Media folder for the disk, are ignored.
                                Dim aPic = .GetCellImage(x, 0)
                                Using aKopie As Image = CType(aPic.Clone, Image)
                                    aKopie.Save(CacheOrdner & "Media\" & diskid & "\" & aktNmmr & "_16.png", Imaging.ImageFormat.Png)
                                End Using
                                aPic = Nothing
                            Catch ex As Exception

                            End Try

                        End If


                        'Datum
                        '-----
                        Dim aktDatum As Date = odr.GetDateTime(odr.GetOrdinal("LastWrite"))
                        Try
                            ' The "g" format shows the short date and time of the current culture.
                            .SetData(x, 3, Format(aktDatum, "g"), True)
                        Catch ex As Exception

                        End Try

                        Try
                            ' The sort key is the OLE date with a fixed six-digit whole part and
                            ' commas removed, so equal-length strings sort by time. Example:
                            ' 45000.5 becomes "045000.50000000000", or "04500050000000000" where
                            ' the decimal separator is a comma.
                            .SetUserData(x, 3, Replace(Format(aktDatum.ToOADate, "000000.00000000000"), ",", ""))
                        Catch ex As Exception

                        End Try

                        'Datei-Attribute
                        '---------------
                        Dim aktAttr As String = odr.GetString(odr.GetOrdinal("Attr"))
                        Try
                            .SetData(x, 4, aktAttr, True)
                        Catch ex As Exception

                        End Try

                        'Datei-Notizen
                        '-------------
                        Dim aktNotiz As String = Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("Notiz")))
                        ' Only non-empty notes are counted.
                        If aktNotiz <> "" Then DateiNotizenZaehler += 1
                        Try
                            .SetData(x, 6, aktNotiz)
                        Catch ex As Exception

                        End Try

                        'Preview checken
                        '---------------
                        Dim PrevExist As Boolean = odr.GetValue(odr.GetOrdinal("PrevExist")) = 1
                        ' Column 5's user data is "1" when a preview or media info exists and "0"
                        ' otherwise. The preview icon takes precedence, and only previews count
                        ' toward VorschauZaehler.
                        If PrevExist Then
                            .SetUserData(x, 5, "1")
                            .SetCellImage(x, 5, My.Resources.VorschauVorhanden_16)
                            VorschauZaehler += 1
                        Else
                            Dim MInfoExist As Boolean = odr.GetValue(odr.GetOrdinal("MInfo")) = 1
                            If MInfoExist Then
                                .SetUserData(x, 5, "1")
                                .SetCellImage(x, 5, My.Resources.Info_Klein_16)
                            Else
                                Try
                                    .SetUserData(x, 5, "0")
                                Catch ex As Exception

                                End Try
                            End If
                        End If

                        'CellStyle
                        '---------

                        If aktAttr.Contains("C") Then
                            For i As Integer = 0 To .Cols.Count - 3
                                .SetCellStyle(x, i, GridCS_Compressed)
                            Next
                        End If
                        If aktAttr.Contains("E") Then
                            For i As Integer = 0 To .Cols.Count - 3
                                .SetCellStyle(x, i, GridCS_Encrypted)
                            Next
                        End If
                        If aktAttr.Contains("S") Then
                            For i As Integer = 0 To .Cols.Count - 3
                                .SetCellStyle(x, i, GridCS_System)
                            Next
                        End If
                        If aktAttr.Contains("H") Then
                            For i As Integer = 0 To .Cols.Count - 3
                                .SetCellStyle(x, i, GridCS_Hidden)
                            Next
                        End If

                        ' For known audio and image types, column 5 gets a text summary next to
                        ' any icon already set.
                        Select Case aktTyp
                            Case "aac", "ape", "flac", "monkey", "mp3", "ogg", "wav", "wma", "mp4", "m4a"
                                'AAC - Advanced Audio Coding
                                'APE - Monkey's Audio
                                'FLAC - Free Lossless Audio Codec
                                'MP3 - MPEG-1 Audio Layer 3
                                'OGG - Vorbis
                                'WAV - Waveform Audio File Format
                                'WMA - Windows Media Audio


                                Dim showtext As String = ""
                                Dim txtArtist As String
                                Dim txtAlbum As String
                                Dim txtTitle As String
                                Dim tDuration As String

                                txtArtist = Strings.Trim(Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ID3Artist"))))
                                txtAlbum = Strings.Trim(Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ID3Album"))))
                                ' Example: album "B", artist "A", title "T", duration "3:10" gives
                                ' "(B) - A - T   (3:10)". With no album, it gives "A - T
                                ' (3:10)".
                                If txtAlbum <> "" Then
                                    showtext = "(" & txtAlbum & ") - " & txtArtist
                                Else
                                    showtext = txtArtist
                                End If

                                txtTitle = Strings.Trim(Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ID3Title"))))
                                tDuration = "(" & Strings.Trim(Restore_Sonderzeichen(odr.GetString(odr.GetOrdinal("ID3Duration")))) & ")"
                                ' An empty duration yields "()" and is dropped, so no empty
                                ' brackets are shown.
                                If tDuration = "()" Then tDuration = ""

                                ' A title alone, with no artist or album, becomes the whole text.
                                If txtTitle <> "" Then
                                    If Strings.Trim(showtext) <> "" Then
                                        showtext &= " - " & txtTitle
                                    Else
                                        showtext = txtTitle
                                    End If
                                End If
                                If tDuration <> "" Then showtext &= "   " & tDuration

                                .SetData(x, 5, showtext)


                            ' Image rows show width, height and resolution, such as "1,920 x 1,080
                            ' Pixel, 72 dpi" with "," as the group separator.
                            Case "psd", "pcx", "tif", "tga", "jpg", "png", "bmp", "gif"

                                'PSD - Photo Shop
                                'PCX - Paintbrush Image
                                'TIF - Tagged Image File Format
                                'TGA - Truevision Advanced Raster Graphics Adaptor
                                'JPG - JPEG-File-Interchange-Format
                                'PNG - Portable Network Graphic
                                'BMP - Bitmap
                                'GIF - Graphics Interchange Format

                                .SetData(x, 5,
                                        Format(odr.GetValue(odr.GetOrdinal("PicW")), "###,###,###,##0") & " x " &
                                        Format(odr.GetValue(odr.GetOrdinal("PicH")), "###,###,###,##0") & " Pixel, " &
                                        Format(odr.GetValue(odr.GetOrdinal("PicRes")), "###,###,###,##0") & " dpi")

                        End Select

                    End While


                    odr.Close()
                    oConn.Close()
                    oConn.Dispose()
                End If
' Also reached when the file count query failed, so column settings are applied in every non-audio
' case that gets this far.
LLLroot:
                'Vorherige Breiten setzen
                '------------------------

                For i As Integer = 0 To .Cols.Count - 1
                    ' Row 0's user data keeps each column's original index, and the "NAME_i" names
                    ' allow columns to be found after reordering. Width and visibility are read by
                    ' that original index.
                    .SetUserData(0, i, Format(i, "#0"))
                    .Cols(i).Width = CUsettings.SpaltenSet.Breite(i)
                    .Cols(i).Visible = (CUsettings.SpaltenSet.Hidden(i) = 0)
                    .Cols(i).Name = "NAME_" & Format(i, "0")

                Next
                ' The column menu buttons mirror the header texts and visibility of columns 0 to
                ' 6.
                btn_SP0.Text = CType(.GetData(0, 0), String)
                btn_SP0.Checked = .Cols(0).Visible
                btn_SP1.Text = CType(.GetData(0, 1), String)
                btn_SP1.Checked = .Cols(1).Visible
                btn_SP2.Text = CType(.GetData(0, 2), String)
                btn_SP2.Checked = .Cols(2).Visible
                btn_SP3.Text = CType(.GetData(0, 3), String)
                btn_SP3.Checked = .Cols(3).Visible
                btn_SP4.Text = CType(.GetData(0, 4), String)
                btn_SP4.Checked = .Cols(4).Visible
                btn_SP5.Text = CType(.GetData(0, 5), String)
                btn_SP5.Checked = .Cols(5).Visible
                btn_SP6.Text = CType(.GetData(0, 6), String)
                btn_SP6.Checked = .Cols(6).Visible

                ' An empty saved order is treated as the default order.
                If CUsettings.SpaltenSet.SpaltenOrder = "" Then CUsettings.SpaltenSet.SpaltenOrder = "0|1|2|3|4|5|6"
                If CUsettings.SpaltenSet.SpaltenOrder <> "0|1|2|3|4|5|6" Then
                    ' Each listed column is moved to its position in list order. Example:
                    ' "6|0|1|2|3|4|5" moves NAME_6 to 0, then NAME_0 to 1, and so on. Lookup by
                    ' name is unaffected by the earlier moves.
                    Dim aOre() As String = Split(CUsettings.SpaltenSet.SpaltenOrder, "|")
                    For i As Integer = 0 To UBound(aOre)
                        Dim AktSpaltenNummer As Integer = Val(aOre(i))

                        .Cols.Item("NAME_" & Format(AktSpaltenNummer, "0")).Move(i)
                    Next
                End If



                ' A failure while sizing rows is recorded in ThreadErr rather than raised.
                Try
                    .AutoSizeRows()
                Catch ex As Exception
                    ThreadErr = True
                End Try


                ' After such a failure, the selected node's name, or else index 0, is remembered,
                ' LastWasThreadErr is set, DatentraegerMarkierungenEntfernen is called, and the
                ' node is selected again by name or by index.
                If ThreadErr = True Then

                    Dim aktNodeInd As Integer = 0
                    Dim aktNode As String = ""
                    If Tree_Datentraeger.SelectedNodes.Count = 1 Then
                        aktNodeInd = Tree_Datentraeger.SelectedNode.Index
                        aktNode = Tree_Datentraeger.SelectedNode.Name
                    End If
                    LastWasThreadErr = True
                    DatentraegerMarkierungenEntfernen()
                    If Tree_Datentraeger.Nodes.Count > 0 Then
                        If aktNode <> "" Then
                            Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(aktNode)
                        Else
                            Tree_Datentraeger.SelectedNode = Tree_Datentraeger.Nodes(aktNodeInd)
                        End If
                    End If

                End If

                ' Ends the BeginUpdate from the top of this branch, so the grid draws again.
                .EndUpdate()

                Try

                    ' The label text uses <b> tags. DateienZaehler counts folder rows and
                    ' DateienSumme counts file rows.
                    lbl_DateilisteInfo.Text = "<b>" & Format(DateienZaehler, "###,###,##0") & "</b> " & LangTxt(825) &
                        ", <b>" & Format(DateienSumme, "###,###,###,##0") & "</b> " & LangTxt(826) &
                        ", <b>" & Format(DateiNotizenZaehler, "###,###,###,##0") & "</b> " & LangTxt(827) &
                        " <b>" & Format(VorschauZaehler, "###,###,###,##0") & "</b> " & LangTxt(828) & "."


                Catch ex As Exception

                End Try

            End With
        End If

        Try

            ' Both branches show the splitter and Bar3 again and recalculate the bar layout.
            ExpandableSplitter3.Visible = True
            Bar3.Visible = True
            Bar3.RecalcLayout()
        Catch ex As Exception

        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
        AllowChanges = True

' The shared exit for early jumps and the normal end; only the loading flag is reset here.
LLLEnd:
        istDateiOrdnerListeLaden = False
    End Sub

#End Region


End Class
