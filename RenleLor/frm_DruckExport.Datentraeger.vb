' Builds a grid report of archived disks and, optionally, their folders and files. The chosen
' checkbox options are first saved to the settings and then shape the query for the files. The
' disk rows come from a DiskList table chosen by the selected category. Each disk can be followed
' by folder rows from a cached Folder.lst and by file rows from a database file for that disk.
' Columns whose option is off are removed after loading. Loading can be stopped at any point
' through btn_ErstellenAbbrechen.Enabled: it is set True at the start, and each loop level exits
' once it reads False.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Typ: Datenträger"
    Private Sub Erstellen_Datentraeger()
        ' Enabled doubles as the running flag: the file, folder and disk loops below each check it
        ' and stop as soon as it is False.
        btn_ErstellenAbbrechen.Enabled = True
        TabControl1.SelectedTab = TabItem_Erstellen
        ' Processes pending messages so the switch to the progress tab is painted before the long
        ' load blocks the UI thread.
        My.Application.DoEvents()
        btn_ErstellenAbbrechen.Focus()

        ' File rows are produced only inside the folder loop, so listing files forces folder
        ' listing on.
        If chkD_OrdnerDateien.Checked = True Then
            chkD_Ordnerstruktur.Checked = True
        End If

        ' The options are stored before loading starts, so they persist even if the run is
        ' cancelled or fails; Dateiname is always stored as True.
        CUsettings.DruckenExport.Datentraeger.LastKate = cbo_Kate2.SelectedItem.ToString
        CUsettings.DruckenExport.Datentraeger.Typ = chkD_Typ.Checked
        CUsettings.DruckenExport.Datentraeger.Kate = chkD_Kategorie.Checked
        CUsettings.DruckenExport.Datentraeger.Nr = chkD_Nummer.Checked
        CUsettings.DruckenExport.Datentraeger.ABW = chkD_AufbewOrt.Checked
        CUsettings.DruckenExport.Datentraeger.Notiz = chkD_Notiz.Checked
        CUsettings.DruckenExport.Datentraeger.ArchivDatum = chkD_Datum.Checked
        CUsettings.DruckenExport.Datentraeger.Ordner = chkD_Ordnerstruktur.Checked
        CUsettings.DruckenExport.Datentraeger.Dateien = chkD_OrdnerDateien.Checked
        CUsettings.DruckenExport.Datentraeger.Dateiname = True
        CUsettings.DruckenExport.Datentraeger.Groesse = chkD_Groesse.Checked
        CUsettings.DruckenExport.Datentraeger.DateiDatum = chkD_Dateidatum.Checked
        CUsettings.DruckenExport.Datentraeger.Attr = chkD_Attribute.Checked
        CUsettings.DruckenExport.Datentraeger.Dauer = chkD_Dauer.Checked
        CUsettings.DruckenExport.Datentraeger.ID3 = chkD_ID3.Checked
        CUsettings.DruckenExport.Datentraeger.Abmessungen = chkD_Abmessungen.Checked
        CUsettings.DruckenExport.Bereich = 1
        WP.Save_CU_Settings("")

        ' Dateiname and Extens are always selected because every file row reads them. Each
        ' optional field is added only when its checkbox is on, and the read code below is guarded
        ' by the same checkboxes. Example: with size and ID3 checked the list becomes "Dateiname,
        ' Extens, Groesse, ID3Album, ID3Artist, ID3Title".
        Dim u_files As String = "Dateiname, Extens"

        If chkD_Groesse.Checked Then
            u_files &= ", Groesse"
        End If
        If chkD_Dateidatum.Checked Then
            u_files &= ", LastWrite"
        End If
        If chkD_Attribute.Checked Then
            u_files &= ", Attr"
        End If
        If chkD_Dauer.Checked Then
            u_files &= ", ID3Duration"
        End If
        If chkD_ID3.Checked Then
            u_files &= ", ID3Album, ID3Artist, ID3Title"
        End If
        If chkD_Abmessungen.Checked Then
            u_files &= ", PicW, PicH, PicRes"
        End If

        With Grid1
            .BeginUpdate()
' Jump target for a retry: everything from here clears the grid and reloads all data from scratch.
LoadData:
            ' Setting Rows.Count to 1 keeps only the fixed header row. The 15 columns follow the
            ' order in which fields are tab-joined into each row string below.
            .Rows.Fixed = 1 : .Rows.Count = 1 : .Rows.MaxSize = 52 : .Rows.MinSize = 21
            .Cols.Fixed = 0 : .Cols.Count = 15 : .Cols.MaxSize = 400 : .Cols.MinSize = 20
            .Clear(ClearFlags.All)

            ' Header captions come from the checkbox labels; column index N must match the Nth
            ' tab-separated field appended later.
            .SetData(0, 0, chkD_Bezeichnung.Text, True)
            .SetData(0, 1, chkD_Typ.Text, True)
            .SetData(0, 2, chkD_Kategorie.Text, True)
            .SetData(0, 3, chkD_Nummer.Text, True)
            .SetData(0, 4, chkD_AufbewOrt.Text, True)
            .SetData(0, 5, chkD_Notiz.Text, True)
            .SetData(0, 6, chkD_Datum.Text, True)
            .SetData(0, 7, chkD_Ordnerstruktur.Text, True)
            .SetData(0, 8, chkD_Dateiname.Text, True)
            .SetData(0, 9, chkD_Groesse.Text, True)
            .SetData(0, 10, chkD_Dateidatum.Text, True)
            .SetData(0, 11, chkD_Attribute.Text, True)
            .SetData(0, 12, chkD_Dauer.Text, True)
            .SetData(0, 13, chkD_ID3.Text, True)
            .SetData(0, 14, chkD_Abmessungen.Text, True)

            ' Fixed names let the removal step below find columns by name, because removing by
            ' index would shift the remaining indices after each removal.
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
            .Cols(12).Name = "NAME_12"
            .Cols(13).Name = "NAME_13"
            .Cols(14).Name = "NAME_14"

            .Cols(9).TextAlign = TextAlignEnum.RightCenter
            .Cols(11).TextAlign = TextAlignEnum.RightCenter
            .Cols(12).TextAlign = TextAlignEnum.RightCenter

            Dim oConn As New OleDbConnection(oConnConStr)
            Dim oCmd As New OleDbCommand
            oCmd.Connection = oConn
            Dim oReader As OleDbDataReader = Nothing

            Dim ComboItem As DevComponents.Editors.ComboItem = cbo_Kate2.SelectedItem
            ' The selected combo item's Tag is appended to the table name, so the category choice
            ' decides which DiskList table is read; rows come sorted by label.
            oCmd.CommandText = "SELECT DiskID, DrIcon, ArchivDatum, DiskBezeichnung, DiskNotiz, DNo1, KateID, Aufbewahrung FROM DiskList" + ComboItem.Tag + " ORDER BY DiskBezeichnung ASC"
            Try
                oConn.Open()
                oReader = oCmd.ExecuteReader()
                While oReader.Read
                    ' DiskID names the disk's database file and its cache folder, is stripped from
                    ' folder paths, and is stored as user data on the disk row.
                    Dim DiskID = oReader.GetString(oReader.GetOrdinal("DiskID"))
                    Dim sbuffer As String = Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DiskBezeichnung")))

                    Dim r_oConn As OleDbConnection = Nothing
                    Dim r_oCmd As OleDbCommand = Nothing
                    Dim r_oReader As OleDbDataReader = Nothing

                    Try
                        ' One connection per disk is opened here and reused for every folder query
                        ' of that disk; the Finally below closes it even after an exception or a
                        ' cancel.
                        If chkD_OrdnerDateien.Checked Then
                            Dim sConnStr As String = GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"
                            r_oConn = New OleDbConnection(Replace(Files_oConnConStr, "%DB%", sConnStr))
                            r_oCmd = New OleDbCommand
                            r_oCmd.Connection = r_oConn
                            r_oConn.Open()
                        End If

                        ' Maps the DrIcon code to a localized type text; codes 2 and 3 share one
                        ' text, and any other value gets the default text.
                        Select Case oReader.GetValue(oReader.GetOrdinal("DrIcon"))
                            Case 0
                                sbuffer &= vbTab & LangTxt(1525)
                            Case 1
                                sbuffer &= vbTab & LangTxt(1526)
                            Case 2, 3
                                sbuffer &= vbTab & LangTxt(1527)
                            Case 4
                                sbuffer &= vbTab & LangTxt(1528)
                            Case 5
                                sbuffer &= vbTab & LangTxt(1529)
                            Case Else
                                sbuffer &= vbTab & LangTxt(1530)
                        End Select

                        Dim Buffer As String = ""
                        ' Arr_KateID and Arr_KateName are parallel lists; an unknown category
                        ' leaves an empty field, so the later fields still land in their columns.
                        Dim Pos As Integer = Arr_KateID.IndexOf(oReader.GetString(oReader.GetOrdinal("KateID")))
                        If Pos > -1 Then Buffer = CStr(Arr_KateName.Item(Pos))
                        sbuffer &= vbTab & Buffer
                        sbuffer &= vbTab & Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DNo1")))
                        sbuffer &= vbTab & Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("Aufbewahrung")))
                        sbuffer &= vbTab & Restore_Sonderzeichen(oReader.GetString(oReader.GetOrdinal("DiskNotiz")))
                        Dim ArchivDatum As Date = oReader.GetDateTime(oReader.GetOrdinal("ArchivDatum"))
                        ' "g" is the culture's short date plus short time.
                        sbuffer &= vbTab & Format(ArchivDatum, "g")

                        ' AddItem splits on tabs: label in column 0, then type, category, number,
                        ' storage place, note and date in columns 1 to 6.
                        .AddItem(sbuffer)
                        Dim Pos1 As Integer = .Rows.Count - 1
                        .SetUserData(Pos1, 0, DiskID)

                        ' Calls ShowInfo every 50 rows: / and \ agree only when the count is a
                        ' multiple of 50, e.g. 100/50 = 2 = 100\50, but 101/50 = 2.02 ≠ 2.
                        If .Rows.Count / 50 = .Rows.Count \ 50 Then ShowInfo()
                        If chkD_Ordnerstruktur.Checked Then

                            ' Folder.lst is extracted into the cache only when it is missing, so
                            ' later runs reuse the extracted copy.
                            If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Folder.lst") Then
                                WP.Entpacke_AusExtended(DiskID, "Folder.lst", 2)
                            End If

                            Dim ArrFolder As ArrayList = GBFF.LoadArrayList(CacheOrdner & "Media\" & DiskID & "\Folder.lst")

                            For t = 0 To ArrFolder.Count - 1
                                ' Only the first ¦-separated field is used; its DiskID prefix is
                                ' removed and a leading backslash is ensured, e.g. "ABC:Music"
                                ' becomes "\Music" for disk ABC.
                                Dim LString() As String = Split(CStr(ArrFolder.Item(t)), "¦")
                                LString(0) = Replace(LString(0), DiskID & ":", "")
                                If .Rows.Count / 50 = .Rows.Count \ 50 Then ShowInfo()
                                ' Entries that are blank after the prefix is removed add no row
                                ' and trigger no file query.
                                If Trim(LString(0)) <> "" Then
                                    If Microsoft.VisualBasic.Left(LString(0), 1) <> "\" Then LString(0) = "\" & LString(0)
                                    ' Seven leading tabs place the path in column 7.
                                    .AddItem(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & LString(0))
                                    ' The trailing backslash is added only after the row is
                                    ' written, so the grid shows "\Music" while the file query
                                    ' uses "\Music\".
                                    If Microsoft.VisualBasic.Right(LString(0), 1) <> "\" Then LString(0) &= "\"

                                    If chkD_OrdnerDateien.Checked = True Then
                                        ' OleDb binds the ? placeholder by position; the
                                        ' parameters are cleared for each folder so exactly one
                                        ' value is bound.
                                        r_oCmd.CommandText = "SELECT " & u_files & " FROM DiskFiles WHERE Ordner=? ORDER BY Dateiname ASC"
                                        r_oCmd.Parameters.Clear()
                                        r_oCmd.Parameters.AddWithValue("@Ordner", Remove_Sonderzeichen(LString(0), True, 0, False))
                                        r_oReader = r_oCmd.ExecuteReader
                                        While r_oReader.Read
                                            ' Eight leading tabs place the file name in column 8.
                                            .AddItem(vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & Restore_Sonderzeichen(r_oReader.GetString(r_oReader.GetOrdinal("Dateiname"))))
                                            Dim Extens As String = r_oReader.GetString(r_oReader.GetOrdinal("Extens"))

                                            ' The row just added is the last one, so the optional
                                            ' cells below go into this file's row.
                                            Dim Position As Integer = .Rows.Count - 1
                                            If chkD_Groesse.Checked Then .SetData(Position, 9, WP.FormatSpeicherplatz(r_oReader.GetValue(r_oReader.GetOrdinal("Groesse")), "#"), True)

                                            If chkD_Dateidatum.Checked Then
                                                ' If reading LastWrite throws (e.g. on a null
                                                ' value), the flag stays False and the cell stays
                                                ' empty; the Now() default is never shown.
                                                Dim h_Datum As Date = Now()
                                                Dim blah As Boolean = False
                                                Try
                                                    h_Datum = r_oReader.GetDateTime(r_oReader.GetOrdinal("LastWrite"))
                                                    blah = True
                                                Catch ex As Exception
                                                End Try
                                                If blah = True Then
                                                    .SetData(Position, 10, Format(h_Datum, "g"), True)
                                                End If
                                            End If

                                            If chkD_Attribute.Checked Then .SetData(Position, 11, r_oReader.GetString(r_oReader.GetOrdinal("Attr")), True)
                                            If chkD_Dauer.Checked Then .SetData(Position, 12, r_oReader.GetString(r_oReader.GetOrdinal("ID3Duration")), True)

                                            If chkD_ID3.Checked Then
                                                Dim ID3Album As String = Restore_Sonderzeichen(r_oReader.GetString(r_oReader.GetOrdinal("ID3Album")))
                                                Dim ID3Artist As String = Restore_Sonderzeichen(r_oReader.GetString(r_oReader.GetOrdinal("ID3Artist")))
                                                Dim ID3Title As String = Restore_Sonderzeichen(r_oReader.GetString(r_oReader.GetOrdinal("ID3Title")))
                                                Dim ID3String As String = ""
                                                ' Combines the non-empty parts with " - ": album
                                                ' "A", artist "B", title "C" gives "(A) - B - C";
                                                ' only a title gives just "C".
                                                If ID3Album <> "" Then ID3String = "(" & ID3Album & ")"
                                                If ID3Artist <> "" Then
                                                    If ID3String = "" Then
                                                        ID3String = ID3Artist
                                                    Else
                                                        ID3String &= " - " & ID3Artist
                                                    End If
                                                End If
                                                If ID3Title <> "" Then
                                                    If ID3String = "" Then
                                                        ID3String = ID3Title
                                                    Else
                                                        ID3String &= " - " & ID3Title
                                                    End If
                                                End If
                                                .SetData(Position, 13, ID3String, True)
                                            End If

                                            If chkD_Abmessungen.Checked Then
                                                Dim PicW As Integer = r_oReader.GetValue(r_oReader.GetOrdinal("PicW"))
                                                Dim PicH As Integer = r_oReader.GetValue(r_oReader.GetOrdinal("PicH"))
                                                Dim PicRes As Integer = r_oReader.GetValue(r_oReader.GetOrdinal("PicRes"))
                                                ' Dimensions are written only when width, height and
                                                ' resolution are all positive, e.g. 1920, 1080, 72
                                                ' gives "1,920 x 1,080 Pixel, 72 DPI" with the
                                                ' culture's separators.
                                                If PicW > 0 And PicH > 0 And PicRes > 0 Then
                                                    .SetData(Position, 14, Format(PicW, "###,###,##0") & " x " & Format(PicH, "###,###,##0") & " Pixel, " & Format(PicRes, "###,###,##0") & " DPI", True)
                                                End If
                                            End If

                                            If .Rows.Count / 50 = .Rows.Count \ 50 Then ShowInfo()
                                            ' Cancel check after each file.
                                            If btn_ErstellenAbbrechen.Enabled = False Then
                                                Exit While
                                            End If
                                        End While
                                        ' Closed before the next folder runs ExecuteReader,
                                        ' because an OleDbConnection allows only one open reader
                                        ' at a time.
                                        r_oReader.Close()
                                    End If
                                End If
                                ' Cancel check after each folder; the disk-level check below then
                                ' ends the outer loop.
                                If btn_ErstellenAbbrechen.Enabled = False Then
                                    Exit For
                                End If
                            Next
                        End If
                    Finally
                        If r_oConn IsNot Nothing Then r_oConn.Close() : r_oConn.Dispose()
                    End Try
                    If btn_ErstellenAbbrechen.Enabled = False Then
                        Exit While
                    End If
                End While
            Finally
                ' Rows added before a cancel or an exception stay in the grid; only the reader and
                ' the connection are released here.
                If oReader IsNot Nothing Then oReader.Close()
                oConn.Close()
                oConn.Dispose()
            End Try

            ' Columns are removed after loading, by name. File columns are also dropped when file
            ' listing is off, since no file rows would fill them.
            If Not chkD_Typ.Checked Then
                .Cols.Remove("NAME_01")
            End If
            If Not chkD_Kategorie.Checked Then
                .Cols.Remove("NAME_02")
            End If
            If Not chkD_Nummer.Checked Then
                .Cols.Remove("NAME_03")
            End If
            If Not chkD_AufbewOrt.Checked Then
                .Cols.Remove("NAME_04")
            End If
            If Not chkD_Notiz.Checked Then
                .Cols.Remove("NAME_05")
            End If
            If Not chkD_Datum.Checked Then
                .Cols.Remove("NAME_06")
            End If
            If Not chkD_Ordnerstruktur.Checked Then
                .Cols.Remove("NAME_07")
            End If
            If Not chkD_Dateiname.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_08")
            End If
            If Not chkD_Groesse.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_09")
            End If
            If Not chkD_Dateidatum.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_10")
            End If
            If Not chkD_Attribute.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_11")
            End If
            If Not chkD_Dauer.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_12")
            End If
            If Not chkD_ID3.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_13")
            End If
            If Not chkD_Abmessungen.Checked Or Not chkD_OrdnerDateien.Checked Then
                .Cols.Remove("NAME_14")
            End If

            ' If either autosize throws, the code jumps back to LoadData and repeats the whole
            ' load, including the queries and column removal, until both calls succeed.
            Dim LoadDataAgain As Boolean = False
            Try
                .AutoSizeCols()
            Catch ex As Exception
                LoadDataAgain = True
            End Try
            Try
                .AutoSizeRows()
            Catch ex As Exception
                LoadDataAgain = True
            End Try
            If LoadDataAgain Then GoTo LoadData

            ' Pairs with the single BeginUpdate, which sits above the LoadData label and so is not
            ' repeated on a retry.
            .EndUpdate()
        End With
        ' Clears the progress text and shows the output tab with the finished grid.
        lbl_Info.Text = ""
        Bar1.RecalcLayout()
        TabControl1.SelectedTab = TabItem_Ausgabe

    End Sub
#End Region

End Class
