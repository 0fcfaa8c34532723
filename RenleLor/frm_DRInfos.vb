' Shows the stored details of one archived disk in an editable dialog and writes each edit
' straight back to the DiskList table. Load sets up fonts, texts and the connection, then starts a
' timer. The timer's tick reads the row whose DiskID is in the main form's panel Tag, fills the
' fields, icon and usage chart, and only then sets AllowChanges. After that, every TextChanged
' handler issues an UPDATE for its column and mirrors the text to the main form, but only while it
' still shows the same disk. Text passes through Remove_Sonderzeichen on the way in and
' Restore_Sonderzeichen on the way out.
Imports DevComponents.DotNetBar

Public Class frm_DRInfos
    ''' <summary>
    ''' Stays False while fields are filled from the database, so the TextChanged handlers do not
    ''' write the loaded values back; set True only at the end of tmr_Load_Tick.
    ''' </summary>
    Private AllowChanges As Boolean
    ''' <summary>
    ''' Used with mDBr by QueryDB, Execute and the get* readers. WithEvents lets mConn_StateChange
    ''' dispose it each time it closes.
    ''' </summary>
    Private WithEvents mConn As New OleDb.OleDbConnection()
    Private mDBr As OleDb.OleDbDataReader
    ''' <summary>
    ''' Second connection/reader pair, used the same way by pQueryDB, pExecute and the pget*
    ''' readers.
    ''' </summary>
    Private WithEvents pConn As New OleDb.OleDbConnection()
    Private pDBr As OleDb.OleDbDataReader


    ''' <summary>
    ''' Closes and reopens mConn for each query and leaves the open reader in mDBr for getDBText,
    ''' getDBdatetime and getDBZahl. Returns False when opening or executing throws; the exception
    ''' is swallowed.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        QueryDB = False

        Dim raCommand As New OleDb.OleDbCommand(QueryString, mConn)
        Try
            mConn.Close()
        Catch ex As Exception

        End Try

        ' Refills the connection string only when it is empty, so a value already set on mConn is
        ' kept.
        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If

        Try
            mConn.Open()
            mDBr = raCommand.ExecuteReader
            QueryDB = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same steps as QueryDB, but on pConn, with the reader stored in pDBr.
    ''' </summary>
    Private Function pQueryDB(ByVal QueryString As String) As Boolean
        pQueryDB = False

        Dim raCommand As New OleDb.OleDbCommand(QueryString, pConn)
        Try
            pConn.Close()
        Catch ex As Exception

        End Try

        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If

        Try
            pConn.Open()
            pDBr = raCommand.ExecuteReader
            pQueryDB = True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Runs a non-query on pConn and closes it again. Returns True only if open and execute both
    ''' succeed. Any open pDBr reader is closed first.
    ''' </summary>
    Private Function pExecute(ByVal Command As String) As Boolean
        Dim raCommand As New OleDb.OleDbCommand(Command, pConn)
        Try
            pConn.Close()
            ' If pDBr was never assigned, this throws; the empty Catch absorbs it, so the rest of
            ' the method still runs.
            pDBr.Close()
        Catch ex As Exception

        End Try

        If pConn.ConnectionString = "" Then
            pConn.ConnectionString = oConnConStr
        End If

        Try
            pConn.Open()
            raCommand.ExecuteNonQuery()
            pConn.Close()
            pExecute = True
        Catch ex As Exception
            pExecute = False
        End Try
    End Function

    ''' <summary>
    ''' mConn counterpart of pExecute; the connection is closed again after the statement, which
    ''' also triggers mConn_StateChange.
    ''' </summary>
    Private Function Execute(ByVal Command As String) As Boolean
        Dim raCommand As New OleDb.OleDbCommand(Command, mConn)
        Try
            mConn.Close()
            mDBr.Close()
        Catch ex As Exception

        End Try

        If mConn.ConnectionString = "" Then
            mConn.ConnectionString = oConnConStr
        End If

        Try
            mConn.Open()
            raCommand.ExecuteNonQuery()
            mConn.Close()
            Execute = True
        Catch ex As Exception
            Execute = False
        End Try
    End Function

    ''' <summary>
    ''' Reads a string column from the current pDBr row. Returns "" whenever the read fails, such as
    ''' a missing column or a null value. TabsEntfernen only takes effect when
    ''' SonderzeichenWiederherstellen is True, because its check is nested inside that one.
    ''' </summary>
    Private Function pgetDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        pgetDBText = ""
        Try
            pgetDBText = pDBr.GetString(pDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                pgetDBText = Restore_Sonderzeichen(pgetDBText)

                If TabsEntfernen Then
                    pgetDBText = Replace(pgetDBText, vbTab, " ")
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' mDBr counterpart of pgetDBText, with the same "" fallback and the same nesting of the tab
    ''' replacement.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String
        getDBText = ""
        Try
            getDBText = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                getDBText = Restore_Sonderzeichen(getDBText)

                If TabsEntfernen Then
                    getDBText = Replace(getDBText, vbTab, " ")
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the default Date value when the column is missing, null or not a date.
    ''' </summary>
    Private Function pgetDBdatetime(ByVal Spaltenname As String) As Date
        pgetDBdatetime = New Date()
        Try
            pgetDBdatetime = pDBr.GetDateTime(pDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception

        End Try
    End Function

    Private Function getDBdatetime(ByVal Spaltenname As String) As Date
        getDBdatetime = New Date()
        Try
            getDBdatetime = mDBr.GetDateTime(mDBr.GetOrdinal(Spaltenname))
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Converts any column value with CDbl; a null value, a non-numeric value or a missing column
    ''' yields DefaultValue.
    ''' </summary>
    Private Function pgetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        pgetDBZahl = DefaultValue
        Try
            pgetDBZahl = CDbl(pDBr.GetValue(pDBr.GetOrdinal(Spaltenname)))
        Catch ex As Exception
            pgetDBZahl = DefaultValue
        End Try
    End Function

    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        getDBZahl = DefaultValue
        Try
            getDBZahl = CDbl(mDBr.GetValue(mDBr.GetOrdinal(Spaltenname)))
        Catch ex As Exception
            getDBZahl = DefaultValue
        End Try
    End Function

    ''' <summary>
    ''' Disposes the connection whenever it reaches Closed, so each close in the query and execute
    ''' helpers ends with a dispose.
    ''' </summary>
    Private Sub mConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles mConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            mConn.Dispose()
        End If
    End Sub

    Private Sub pConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles pConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then
            pConn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Encodes characters as "&lt;#code&gt;" so the text can sit inside a single-quoted SQL
    ''' literal. With NurFehlerAbfangen False, every code listed in the Case is replaced. Otherwise
    ''' only Chr(0) and Chr(39) are. Example: "it's" becomes "it&lt;#39&gt;s". LeerzeichenErhalten
    ''' False also encodes spaces as "&lt;#32&gt;". MaxTextLaenge &gt; 0 shortens the result without
    ''' leaving a cut-off code.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Remove_Sonderzeichen = Text

        Dim i As Double
        Dim SuchPos As Integer
        Dim SuchPos2 As Integer
        If NurFehlerAbfangen = False Then
            For i = 0 To 255
                Select Case i
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                    Case Else
                        ' Codes not in the list skip the replacement and go to the next i.
                        GoTo nxti
                End Select

                If InStr(Remove_Sonderzeichen, Chr(i)) > 0 Then
                    Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, Chr(i), "<#" & Format(i, "") & ">")
                End If
nxti:
            Next i
        Else
            If InStr(Remove_Sonderzeichen, Chr(0)) > 0 Then
                Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, Chr(0), "<#0>")
            End If

            If InStr(Remove_Sonderzeichen, Chr(39)) > 0 Then
                Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, Chr(39), "<#39>")
            End If
        End If
        If LeerzeichenErhalten = False Then
            Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, " ", "<#32>")
        End If

        If MaxTextLaenge > 0 Then
            ' If a code starts exactly at the cut position, everything from that position on is
            ' dropped first. Example: MaxTextLaenge 5 and "abcd<#39>" give "abcd".
            If Mid(Remove_Sonderzeichen, MaxTextLaenge, 2) = "<#" Then Remove_Sonderzeichen = Strings.Left(Remove_Sonderzeichen, MaxTextLaenge - 1)
            Remove_Sonderzeichen = GB_Helper.GBFF.TextMaxLaenge(Remove_Sonderzeichen, MaxTextLaenge)

            ' After shortening, looks for a last "<#" with no closing ">" and only digits (or
            ' nothing) after it. Example: "abcdef<#3" becomes "abcdef", so Restore_Sonderzeichen
            ' never sees half a code.
            SuchPos = InStrRev(Remove_Sonderzeichen, "<#")

            If SuchPos > 0 Then
                SuchPos2 = InStr(SuchPos, Remove_Sonderzeichen, ">")
                If SuchPos2 = 0 AndAlso Not (Mid(Remove_Sonderzeichen, SuchPos + 2) Like "*[!0-9]*") Then
                    Remove_Sonderzeichen = Strings.Left(Remove_Sonderzeichen, SuchPos - 1)
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reverses Remove_Sonderzeichen. Each pass takes the first "&lt;#", the first "&gt;" after it
    ''' and the text between them. Val turns that text into a code, and every occurrence of that
    ''' marker is replaced with Chr of the code. Example: "A&lt;#39&gt;B" gives Pos1 2 and Pos2 6,
    ''' so "39" is extracted and the result is "A'B". The loop ends when no "&lt;#" is left or the
    ''' first one has no later "&gt;".
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Restore_Sonderzeichen = Text

        Dim Pos1 As Integer
        Dim Pos2 As Integer
        Dim Integerasstring As String
        Dim Integerwert As Integer
        Dim NewText As String

        NewText = Text
        Pos1 = InStr(1, NewText, "<#")

        Do While Pos1 > 0
            Pos1 = InStr(1, NewText, "<#")
            If Pos1 > 0 Then
                Pos2 = InStr(Pos1 + 1, NewText, ">")

                If Pos2 > 0 Then
                    'Zahlenausschnitt überprüfen
                    Integerasstring = Mid(NewText, Pos1, Pos2 - Pos1 + 1)
                    ' Strips the trailing ">" and then the leading "<#", leaving only the digits:
                    ' "<#39>" becomes "<#39" and then "39".
                    Integerasstring = Strings.Left(Integerasstring, Len(Integerasstring) - 1)
                    Integerasstring = Strings.Right(Integerasstring, Len(Integerasstring) - 2)
                    Integerwert = Val(Integerasstring)

                    'Zahlenausschnitt in String zurückverwandeln und einsetzen.
                    NewText = Replace(NewText, "<#" & Integerasstring & ">", Chr(Integerwert))
                Else
                    Exit Do
                End If
            End If
        Loop
        Restore_Sonderzeichen = NewText
    End Function

    Private Sub CreateSupertooltipps()
    End Sub

    ''' <summary>
    ''' c is late-bound, so image and AlternateShortCutText are looked up at run time. Without
    ''' AuchGrosseBilder, the control's image is used only if it is narrower than 50 pixels;
    ''' otherwise, or when c has no readable image, Info_24 is shown. With AuchGrosseBilder, any
    ''' image is used, and there is no Try around the lookup.
    ''' </summary>
    Private Sub CreateSuperTooltipp(ByVal c As Object, ByVal Text As String, Optional ByVal AuchGrosseBilder As Boolean = False)
        'OptionsButtons Superttooltipps erzeugen
        Dim tTooltipp As New SuperTooltipInfo()
        With tTooltipp
            If AuchGrosseBilder = False Then
                Try
                    If Not c.image Is Nothing Then
                        If c.image.size.width < 50 Then
                            .BodyImage = c.image
                        Else
                            .BodyImage = My.Resources.Info_24
                        End If
                    Else
                        .BodyImage = My.Resources.Info_24
                    End If
                Catch ex As Exception
                    .BodyImage = My.Resources.Info_24
                End Try
            Else
                If Not c.image Is Nothing Then
                    .BodyImage = c.image
                Else
                    .BodyImage = My.Resources.Info_24
                End If
            End If

            .BodyText = Text
            .Color = CUsettings.ToolTipps.Color

            Dim tSC As String = ""
            Try
                ' Den Shortcut von dem Steuerelement bestimmen
                tSC = c.AlternateShortCutText
            Catch ex As Exception

            End Try
            ' Shows the footer only when the control gives a shortcut, translated and wrapped in
            ' brackets.
            If tSC <> "" Then
                ' Übersetzten Shortcut anfügen
                .FooterText = "[" & WP.LocalizeShortcutText(tSC) & "]"
            Else
                .FooterText = ""
            End If

            .HeaderText = ""
            .HeaderVisible = False

        End With
        Me.SuperTooltip1.SetSuperTooltip(c, tTooltipp)
    End Sub

    ''' <summary>
    ''' Closes mConn when the dialog closes; its StateChange handler then disposes it.
    ''' </summary>
    Private Sub frm_Referenzliste_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            mConn.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps writes off until the data is loaded, adjusts the font when FontHeight is outside
    ''' 14–16, localizes texts, and starts tmr_Load so the database read runs in a later tick.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AllowChanges = False

        Me.CenterToParent()

        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            Call GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        End If
        Call setLangTexte()
        Me.BackColor = Color.WhiteSmoke

        ' Replacing a WithEvents field moves the StateChange handler to the new connection.
        Me.mConn = New OleDb.OleDbConnection(oConnConStr)

        Call CreateSupertooltipps()

        tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the timer first so the load runs once per timer start.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        Dim HDGesamtkapazitätAlt As Double
        Dim HDBelegtAlt As Double
        Dim HDFreiAlt As Double

        Dim tDisk As String = frmMain.Panel_Datentraegerbezeichnung.Tag
        ' The DiskID is kept in the Tag of txt_Bezeichnung; every UPDATE and every main-form
        ' comparison uses this value as its key.
        txt_Bezeichnung.Tag = tDisk

        Dim DBcon As New OleDb.OleDbConnection(oConnConStr)
        Dim DBcmd As New OleDb.OleDbCommand
        DBcmd.Connection = DBcon
        Dim DBr As OleDb.OleDbDataReader = Nothing

        DBcmd.CommandText = "SELECT * FROM DiskList WHERE DiskID=?"
        ' DiskID is passed as a parameter instead of being joined into the SQL text.
        DBcmd.Parameters.AddWithValue("DiskID", tDisk)
        Try
            DBcon.Open()
            DBr = DBcmd.ExecuteReader
            ' When no row matches, the fields stay as they are and the three sizes stay 0, so the
            ' labels and chart show zero.
            If DBr.Read() Then

                Dim DriveIcon As Integer = DBr.GetValue(DBr.GetOrdinal("DrIcon"))
                ' Picks an icon and a type text from the stored DrIcon number; values 2 and 3
                ' share the same type text, and any unlisted value falls to the generic icon.
                Select Case DriveIcon
                    Case 0 'CD-Rom 
                        img_DriveIcon.Image = My.Resources.DR_CDRom_32
                        lbl_Typ.Text = GB_Helper.LangTxt(834)
                    Case 1 'AudioCD 
                        img_DriveIcon.Image = My.Resources.DR_AudioCD_32
                        lbl_Typ.Text = GB_Helper.LangTxt(835)
                    Case 2 'Fixed drive
                        img_DriveIcon.Image = My.Resources.DR_Fixed_32
                        lbl_Typ.Text = GB_Helper.LangTxt(836)
                    Case 3 'Fixed C
                        img_DriveIcon.Image = My.Resources.DR_Fixed_C_32
                        lbl_Typ.Text = GB_Helper.LangTxt(836)
                    Case 4 'Network Drive
                        img_DriveIcon.Image = My.Resources.DR_Network_32
                        lbl_Typ.Text = GB_Helper.LangTxt(837)
                    Case 5 'USB stick 
                        img_DriveIcon.Image = My.Resources.DR_Removeable_32
                        lbl_Typ.Text = GB_Helper.LangTxt(838)
                    Case Else
                        img_DriveIcon.Image = My.Resources.DR_Other_32
                        lbl_Typ.Text = GB_Helper.LangTxt(839)
                End Select

                ' A cached per-disk icon file, when present, replaces the icon chosen above.
                If System.IO.File.Exists(CacheOrdner & "Media\" & tDisk & "\Driveicon_32.png") = True Then
                    Using tIcon As Image = Image.FromFile(CacheOrdner & "Media\" & tDisk & "\Driveicon_32.png")
                        ' Cloning keeps a copy, because the Using block disposes the loaded image
                        ' and releases the file.
                        img_DriveIcon.Image = tIcon.Clone
                    End Using
                End If

                txt_Bezeichnung.Text = Restore_Sonderzeichen(DBr.GetString(DBr.GetOrdinal("DiskBezeichnung")))
                txt_Aufbewahrungsort.Text = Restore_Sonderzeichen(DBr("Aufbewahrung").ToString)
                txt_Datentraegernotiz.Text = Restore_Sonderzeichen(DBr("DiskNotiz").ToString)
                txt_DatentraegerNr.Text = Restore_Sonderzeichen(DBr("DNo1").ToString)

                lbl_OrigLW.Text = Restore_Sonderzeichen(DBr.GetString(DBr.GetOrdinal("OrigDriveLetter")))
                lbl_OrigVolumelabel.Text = Restore_Sonderzeichen(DBr.GetString(DBr.GetOrdinal("DrVolumeLabel")))
                lbl_Dateisystem.Text = Restore_Sonderzeichen(DBr.GetString(DBr.GetOrdinal("DrDriveFormat")))
                lbl_Archivdatum.Text = Format(DBr.GetDateTime(DBr.GetOrdinal("ArchivDatum")), "g")

                HDGesamtkapazitätAlt = DBr.GetValue(DBr.GetOrdinal("DrTotalSize"))
                HDFreiAlt = DBr.GetValue(DBr.GetOrdinal("DrTotalFreeSpace"))
                ' Used space is derived: a total of 500 and free space of 120 give 380.
                HDBelegtAlt = HDGesamtkapazitätAlt - HDFreiAlt


            End If
        Finally
            If DBr IsNot Nothing Then DBr.Close()
            DBcon.Close()
            DBcon.Dispose()
        End Try

        lbl_Belegt.Text = WP.FormatSpeicherplatz(HDBelegtAlt, "#")
        lbl_Frei.Text = WP.FormatSpeicherplatz(HDFreiAlt, "#")
        lbl_Gesamt.Text = WP.FormatSpeicherplatz(HDGesamtkapazitätAlt, "#")

        ' Each of the two chart series gets a single point at x = 0, one for used space and one
        ' for free space.
        With C1Chart1.ChartGroups.Group0.ChartData
            With .SeriesList(0)
                .PointData.Clear()
                .PointData.Length = 0
                .PointData.Add(New PointF(0, CType(HDBelegtAlt, Single)))
            End With

            With .SeriesList(1)
                .PointData.Clear()
                .PointData.Length = 0
                .PointData.Add(New PointF(0, CType(HDFreiAlt, Single)))
            End With
        End With


        ' Writes are enabled only now, after every field has been filled, and the button is
        ' enabled.
        AllowChanges = True
        btn_Abbrechen.Enabled = True
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. It updates the main form's panel and text box only while the main
    ''' form still shows this DiskID. It then renames the tree node named after the DiskID and saves
    ''' the encoded text, at most 250 characters, at once.
    ''' </summary>
    Private Sub txt_Bezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Bezeichnung.TextChanged
        If AllowChanges = True Then
            If frmMain.Panel_Datentraegerbezeichnung.Tag = txt_Bezeichnung.Tag Then
                With frmMain
                    .Panel_Datentraegerbezeichnung.Text = txt_Bezeichnung.Text
                    .txt_Bezeichnung.Text = txt_Bezeichnung.Text
                End With
            End If

            Dim tnode As DevComponents.AdvTree.Node = Nothing
            Try
                ' A failed lookup just leaves tnode as Nothing, so renaming is skipped.
                tnode = frmMain.Tree_Datentraeger.FindNodeByName(txt_Bezeichnung.Tag)
            Catch ex As Exception

            End Try
            If tnode Is Nothing = False Then
                tnode.Text = txt_Bezeichnung.Text
            End If

            GB_Helper.GBDB.Execute("UPDATE DiskList SET DiskBezeichnung='" & Remove_Sonderzeichen(txt_Bezeichnung.Text, True, 250) & "' WHERE DiskID='" & txt_Bezeichnung.Tag & "'")
        End If
    End Sub

    Private Sub txt_DatentraegerNr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_DatentraegerNr.TextChanged

        If AllowChanges = True Then
            ' Saves first, then mirrors to the main form only when it shows the same disk.
            GB_Helper.GBDB.Execute("UPDATE DiskList SET DNo1='" & Remove_Sonderzeichen(txt_DatentraegerNr.Text, True, 250) & "' WHERE DiskID='" & txt_Bezeichnung.Tag & "'")

            If frmMain.Panel_Datentraegerbezeichnung.Tag = txt_Bezeichnung.Tag Then
                With frmMain
                    .txt_DatentraegerNr.Text = txt_DatentraegerNr.Text
                End With
            End If
        End If
    End Sub

    Private Sub txt_Aufbewahrungsort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Aufbewahrungsort.TextChanged

        If AllowChanges = True Then
            ' Same pattern as the disk number: encoded, at most 250 characters, saved on every
            ' change.
            GB_Helper.GBDB.Execute("UPDATE DiskList SET Aufbewahrung='" & Remove_Sonderzeichen(txt_Aufbewahrungsort.Text, True, 250) & "' WHERE DiskID='" & txt_Bezeichnung.Tag & "'")

            If frmMain.Panel_Datentraegerbezeichnung.Tag = txt_Bezeichnung.Tag Then
                With frmMain
                    .txt_Aufbewahrungsort.Text = txt_Aufbewahrungsort.Text
                End With
            End If
        End If
    End Sub

    Private Sub txt_Datentraegernotiz_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Datentraegernotiz.TextChanged
        If AllowChanges = True Then
            ' Notes get a much larger limit of 30000 characters before encoding trims them.
            GB_Helper.GBDB.Execute("UPDATE DiskList SET DiskNotiz='" & Remove_Sonderzeichen(txt_Datentraegernotiz.Text, True, 30000) & "' WHERE DiskID='" & txt_Bezeichnung.Tag & "'")

            If frmMain.Panel_Datentraegerbezeichnung.Tag = txt_Bezeichnung.Tag Then
                With frmMain
                    .txt_Datentraegernotiz.Text = txt_Datentraegernotiz.Text
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every move, including CenterToParent during Load.
    ''' </summary>
    Private Sub frm_DRInfos_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    ''' <summary>
    ''' Fills every caption from GB_Helper.LangTxt by numeric text ID; it is called from Load before
    ''' any data is shown.
    ''' </summary>
    Private Sub setLangTexte()
        Me.Text = GB_Helper.LangTxt(1090)
        LabelX1.Text = GB_Helper.LangTxt(1091)
        LabelX3.Text = GB_Helper.LangTxt(1092)
        LabelX4.Text = GB_Helper.LangTxt(1093)
        LabelX5.Text = GB_Helper.LangTxt(1094)
        LabelX7.Text = GB_Helper.LangTxt(1095)
        LabelX8.Text = GB_Helper.LangTxt(1096)
        LabelX10.Text = GB_Helper.LangTxt(1097)
        LabelX11.Text = GB_Helper.LangTxt(1098)
        LabelX2.Text = GB_Helper.LangTxt(1099)
        LabelX6.Text = GB_Helper.LangTxt(1100)
        LabelX9.Text = GB_Helper.LangTxt(1101)
        LabelX12.Text = GB_Helper.LangTxt(1102)
        btn_Abbrechen.Text = GB_Helper.LangTxt(1103)
    End Sub
End Class
