' Builds the overview list of archived disks for the print/export dialog. It also provides the
' text codec used on stored strings. VorschauErstellen locks the dialog and calls the builder that
' matches the checked navigation button. It then unlocks the dialog and reports a stopped build
' through btn_ErstellenAbbrechen's Enabled state and Tag. Erstellen_Uebersicht saves the chosen
' options, then fills Grid1 from DiskList row by row while polling that button. Each stored text
' field is decoded with Restore_Sonderzeichen, which reverses the "<#n>" tokens that
' Remove_Sonderzeichen produces.
Imports RenleLor.GB_Helper
Imports RenleLor.GB_Helper.GBFF  ' CreateDirectoryStructure
Imports RenleLor.DisCatFiles
Imports C1.C1Report
Imports C1.Win.C1FlexGrid
Imports RenleLor.WP36Utilities
Imports RenleLor.SevenZIP
Imports RenleLor.DLL_API
Imports RenleLor.WP_Module1
Imports RenleLor.frm_DruckExport

Partial Public Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Encodes characters as "&lt;#n&gt;" tokens holding their decimal code, so a comma becomes
    ''' "&lt;#44&gt;" and a quote "&lt;#34&gt;". With NurFehlerAbfangen, only Chr(0) and the
    ''' apostrophe are encoded. MaxTextLaenge &gt; 0 shortens the result without leaving a broken
    ''' token at its end.
    ''' </summary>
    Private Function Remove_Sonderzeichen(Text As String, Optional LeerzeichenErhalten As Boolean = True, Optional MaxTextLaenge As Integer = 0, Optional NurFehlerAbfangen As Boolean = False) As String

        Dim temp As String
        Dim i As Double
        Dim AnfangPos As Integer, EndePos As Integer

        temp = Text
        If Not NurFehlerAbfangen Then
            For i = 0 To 255
                Select Case i
                    Case 171
                        ' Code 171 becomes the line-break pair "<#13><#10>" only when WP41Importer
                        ' is set; otherwise it is left as it is.
                        If WP_Module1.WP41Importer = True Then temp = Replace(temp, Chr(i), "<#13><#10>")
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                        ' The token holds the plain decimal code, so Restore_Sonderzeichen can
                        ' turn it back with Val and Chr.
                        If InStr(temp, Chr(i)) > 0 Then temp = Replace(temp, Chr(i), "<#" & Format(i, "") & ">")
                End Select
            Next
        Else
            If InStr(temp, Chr(0)) > 0 Then temp = Replace(temp, Chr(0), "<#0>")
            If InStr(temp, Chr(39)) > 0 Then temp = Replace(temp, Chr(39), "<#39>")
        End If
        ' Runs after the loop, so it applies in both modes; 32 is not in the loop's list.
        If LeerzeichenErhalten = False Then temp = Replace(temp, Chr(32), "<#32>")

        If MaxTextLaenge > 0 Then
            ' A cut between the "<" and "#" of a token would leave a stray "<", so the cut goes one
            ' character earlier.
            If Mid(temp, MaxTextLaenge, 2) = "<#" Then temp = Strings.Left(temp, MaxTextLaenge - 1)
            ' TextMaxLaenge gets the already encoded text, so the limit counts token characters,
            ' not original characters.
            temp = TextMaxLaenge(temp, MaxTextLaenge)

            ' Example: a cut leaving "ab<#4" finds "<#" at 3, with no ">" after it and only digits
            ' in "4", so the partial token is dropped and "ab" remains. A bare trailing "<#" is
            ' dropped the same way, since an empty rest has no non-digit.
            AnfangPos = InStrRev(temp, "<#")
            If AnfangPos > 0 Then
                EndePos = InStr(AnfangPos, temp, ">")
                If EndePos = 0 AndAlso Not (Mid(temp, AnfangPos + 2) Like "*[!0-9]*") Then
                    temp = Strings.Left(temp, AnfangPos - 1)
                End If
            End If
        End If
        Remove_Sonderzeichen = temp

    End Function

    ''' <summary>
    ''' Decodes "&lt;#n&gt;" tokens back to Chr(n). Each pass takes the first "&lt;#", reads up to
    ''' the next "&gt;", and replaces every identical token at once. The loop ends when no "&lt;#"
    ''' is left, or when the first one has no closing "&gt;", in which case the rest stays as it is.
    ''' Non-numeric content gives Val = 0, so "&lt;#x&gt;" becomes Chr(0).
    ''' </summary>
    Private Function Restore_Sonderzeichen(Text As String) As String

        Dim sonder_anfang As Integer
        Dim sonder_ende As Integer
        Dim temp As String
        Dim temp_ret As String
        Dim char_set As Integer

        Restore_Sonderzeichen = Text
        temp = Text

        sonder_anfang = InStr(1, temp, "<#")
        Do While sonder_anfang > 0

            sonder_anfang = InStr(1, temp, "<#")
            If sonder_anfang > 0 Then
                sonder_ende = InStr(sonder_anfang + 1, temp, ">")
                If sonder_ende > 0 Then
                    temp_ret = Mid(temp, sonder_anfang, sonder_ende - sonder_anfang + 1)
                    temp_ret = Strings.Left(temp_ret, Len(temp_ret) - 1)
                    temp_ret = Strings.Right(temp_ret, Len(temp_ret) - 2)
                    char_set = Val(temp_ret)
                    temp = Replace(temp, "<#" & temp_ret & ">", Chr(char_set))
                Else
                    sonder_anfang = 0
                End If
            End If
        Loop
        Restore_Sonderzeichen = temp

    End Function

    Private Sub VorschauErstellen()

        ' Does nothing until LoadComplete is set.
        If LoadComplete = False Then Exit Sub

        Panel3.Visible = False
        LabelX5.Text = ""
        ' Tag is read after the build as the message to show. Clearing it here means the default
        ' LangTxt(1149) appears unless Tag is set again during this run.
        btn_ErstellenAbbrechen.Tag = ""
        ControlBox = False
        NavigationPane1.Enabled = False
        Panel5.Enabled = False
        Grid1.Visible = False

        ' The grid is hidden and its layout suspended while rows are added; DoEvents lets the
        ' locked state repaint before the long build.
        Grid1.SuspendLayout()
        My.Application.DoEvents()

        If navBtn_Uebersicht.Checked Then

            Call Erstellen_Uebersicht()

        ElseIf navBtn_Datentraeger.Checked Then

            Call Erstellen_Datentraeger()

        ElseIf navBtn_AudioCDs.Checked Then

            Call Erstellen_AudioCD()

        ElseIf navBtn_Dateiliste.Checked Then

            Call Erstellen_DateiTrackliste()

        End If

        Grid1.ResumeLayout()
        Grid1.Visible = True
        ControlBox = True

        ' Erstellen_Uebersicht enables the button at its start and stops once it is disabled. A
        ' disabled button here therefore means the build was stopped, so the panel shows the Tag
        ' message or the default text and a system sound plays.
        If btn_ErstellenAbbrechen.Enabled = False Then

            Panel3.Visible = True

            If btn_ErstellenAbbrechen.Tag = "" Then
                LabelX5.Text = LangTxt(1149)
            Else
                LabelX5.Text = btn_ErstellenAbbrechen.Tag
            End If

            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)

        End If

        ' 65500 keeps a margin below the 65,536-row sheet limit of the Excel 97 format. Larger
        ' lists show the hint and cannot be saved as XLS.
        lbl_Xls97Hinweis.Visible = (Grid1.Rows.Count > 65500)
        btn_Save_XLS.Enabled = (Grid1.Rows.Count <= 65500)

        NavigationPane1.Enabled = True
        Panel5.Enabled = True

    End Sub

    Private Sub Erstellen_Uebersicht()

        btn_ErstellenAbbrechen.Enabled = True
        TabControl1.SelectedTab = TabItem_Erstellen
        My.Application.DoEvents()
        btn_ErstellenAbbrechen.Focus()

        ' The options are persisted through Save_CU_Settings before the build starts, so they are
        ' kept even if the build is stopped. Bereich 0 records the overview as the chosen area.
        WP_Module1.CUsettings.DruckenExport.Uebersicht.LastKate = cbo_Kate1.SelectedItem.ToString
        WP_Module1.CUsettings.DruckenExport.Uebersicht.Typ = chkU_Typ.Checked
        WP_Module1.CUsettings.DruckenExport.Uebersicht.Kate = chkU_Kategorie.Checked
        WP_Module1.CUsettings.DruckenExport.Uebersicht.Nr = chkU_Nummer.Checked
        WP_Module1.CUsettings.DruckenExport.Uebersicht.ABW = chkU_AufbewOrt.Checked
        WP_Module1.CUsettings.DruckenExport.Uebersicht.Notiz = chkU_Notiz.Checked
        WP_Module1.CUsettings.DruckenExport.Uebersicht.ArchivDatum = chkU_Datum.Checked
        WP_Module1.CUsettings.DruckenExport.Bereich = 0

        WP_Module1.WP.Save_CU_Settings("")

        Dim COM_Kate1 As DevComponents.Editors.ComboItem

        With Grid1

            .BeginUpdate()

' The retry label sits after BeginUpdate, so a rebuild does not call it again and the single
' EndUpdate still matches it. Resetting to 7 columns also restores the columns removed on a failed
' pass.
getGO:      .Rows.Fixed = 1
            .Rows.Count = 1
            .Rows.MaxSize = 52
            .Rows.MinSize = 21

            .Cols.Fixed = 0
            .Cols.Count = 7
            .Cols.MaxSize = 400
            .Cols.MinSize = 20

            .Clear()
            ' Headers are the option checkboxes' captions. Column 0 has no option that removes it,
            ' so it is always kept.
            .SetData(0, 0, chkU_Bezeichnung.Text, True)
            .SetData(0, 1, chkU_Typ.Text, True)
            .SetData(0, 2, chkU_Kategorie.Text, True)
            .SetData(0, 3, chkU_Nummer.Text, True)
            .SetData(0, 4, chkU_AufbewOrt.Text, True)
            .SetData(0, 5, chkU_Notiz.Text, True)
            .SetData(0, 6, chkU_Datum.Text, True)

            ' The names let unchecked columns be removed by name later, since indexes shift after
            ' the first removal.
            .Cols(0).Name = "NAME_0"
            .Cols(1).Name = "NAME_1"
            .Cols(2).Name = "NAME_2"
            .Cols(3).Name = "NAME_3"
            .Cols(4).Name = "NAME_4"
            .Cols(5).Name = "NAME_5"
            .Cols(6).Name = "NAME_6"

            .Cols(0).DataType = GetType(System.String)
            .Cols(1).DataType = GetType(System.String)
            .Cols(2).DataType = GetType(System.String)
            .Cols(3).DataType = GetType(System.String)
            .Cols(4).DataType = GetType(System.String)
            .Cols(5).DataType = GetType(System.String)
            .Cols(6).DataType = GetType(System.DateTime)

            Dim Dtr_List2 As System.Data.OleDb.OleDbConnection
            Dim Dtr_List_CMD2 As System.Data.OleDb.OleDbCommand
            Dim Dtr_List_READER2 As System.Data.OleDb.OleDbDataReader

            Dim tmpDiskID As String
            Dim tmpDiskNr As String
            Dim tmpAufbewOrt As String
            Dim tmpDiskBez As String
            Dim tmpDiskNote As String
            Dim tmpArchivDatum As System.DateTime
            Dim tmpKateName As String
            Dim RowPosition As Integer
            Dim tmpGuiID As Integer

            Dtr_List2 = New System.Data.OleDb.OleDbConnection(oConnConStr)
            Dtr_List_CMD2 = New System.Data.OleDb.OleDbCommand
            Dtr_List_CMD2.Connection = Dtr_List2
            Dtr_List_READER2 = Nothing

            COM_Kate1 = DirectCast(cbo_Kate1.SelectedItem, DevComponents.Editors.ComboItem)

            ' COM_Kate1.Tag is appended straight after the table name, so the selected category
            ' item supplies any further clause; rows come sorted by name.
            Dtr_List_CMD2.CommandText = "SELECT DiskID, DrIcon, ArchivDatum, DiskBezeichnung, DiskNotiz, DNo1, KateID, Aufbewahrung" + _
                                        " FROM DiskList" + COM_Kate1.Tag + _
                                        " ORDER BY DiskBezeichnung ASC"
            Dtr_List2.Open()
            Dtr_List_READER2 = Dtr_List_CMD2.ExecuteReader

            Do While Dtr_List_READER2.Read
                tmpDiskID = Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("DiskID"))

                tmpDiskBez = Restore_Sonderzeichen(Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("DiskBezeichnung")))

                ' DrIcon selects the type text: 0 to 5 map to LangTxt(1525) through (1529), with 2
                ' and 3 sharing 1527. Any other value gives 1530.
                Select Case Dtr_List_READER2.GetValue(Dtr_List_READER2.GetOrdinal("DrIcon"))
                    Case 0
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1525)
                    Case 1
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1526)
                    Case 2, 3
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1527)
                    Case 4
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1528)
                    Case 5
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1529)
                    Case Else
                        tmpDiskBez = tmpDiskBez & vbTab & LangTxt(1530)
                End Select

                tmpKateName = ""
                ' Arr_KateID and Arr_KateName act as parallel lists: the ID's index picks the
                ' name, and an unknown ID leaves the category cell empty.
                RowPosition = Arr_KateID.IndexOf(Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("KateID")))
                If RowPosition > -1 Then tmpKateName = Arr_KateName.Item(RowPosition)

                tmpDiskBez = tmpDiskBez & vbTab & tmpKateName

                tmpDiskNr = Restore_Sonderzeichen(Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("DNo1")))
                tmpDiskBez = tmpDiskBez & vbTab & tmpDiskNr

                tmpAufbewOrt = Restore_Sonderzeichen(Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("Aufbewahrung")))
                tmpDiskBez = tmpDiskBez & vbTab & tmpAufbewOrt

                tmpDiskNote = Restore_Sonderzeichen(Dtr_List_READER2.GetString(Dtr_List_READER2.GetOrdinal("DiskNotiz")))
                tmpDiskBez = tmpDiskBez & vbTab & tmpDiskNote

                tmpArchivDatum = Dtr_List_READER2.GetDateTime(Dtr_List_READER2.GetOrdinal("ArchivDatum"))
                ' Format "g" writes the short date and time in the current culture into the
                ' DateTime-typed column 6.
                tmpDiskBez = tmpDiskBez & vbTab & Format(tmpArchivDatum, "g")

                ' AddItem splits the string at tabs, so the fields are appended in column order 0
                ' to 6. All seven are filled even for columns removed afterwards.
                .AddItem(tmpDiskBez)
                tmpGuiID = .Rows.Count - 1
                ' The DiskID is kept as hidden user data on the row's name cell, so it stays tied
                ' to the row without a visible column.
                .SetUserData(tmpGuiID, 0, tmpDiskID)
                ' DoEvents lets a click on the cancel button be handled between rows. Once the
                ' button is disabled, the loop stops and the rows read so far stay in the grid.
                My.Application.DoEvents()
                If btn_ErstellenAbbrechen.Enabled = False Then Exit Do

            Loop
            Dtr_List_READER2.Close()
            Dtr_List2.Close()
            Dtr_List2.Dispose()

            If chkU_Typ.Checked = False Then .Cols.Remove("NAME_1")
            If chkU_Kategorie.Checked = False Then .Cols.Remove("NAME_2")
            If chkU_Nummer.Checked = False Then .Cols.Remove("NAME_3")
            If chkU_AufbewOrt.Checked = False Then .Cols.Remove("NAME_4")
            If chkU_Notiz.Checked = False Then .Cols.Remove("NAME_5")
            If chkU_Datum.Checked = False Then .Cols.Remove("NAME_6")

            ' If either auto-size call throws, the whole grid is rebuilt from getGO, including a
            ' fresh query and the column removals.
            Dim GoBack As Boolean = False
            Try
                .AutoSizeCols()
            Catch ex As Exception
                GoBack = True
            End Try
            Try
                .AutoSizeRows()
            Catch ex As Exception
                GoBack = True
            End Try
            If GoBack = True Then GoTo getGO

            .EndUpdate()
        End With

        TabControl1.SelectedTab = TabItem_Ausgabe

    End Sub

End Class
