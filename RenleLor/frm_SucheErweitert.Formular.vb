' Code-behind for an advanced search window that keeps its options, window bounds and
' result-column widths in CUsettings.ErweitertSuche, loading them in Load and writing them back in
' FormClosing. Typed readers pull columns from the class-level readers mDBr and pDBr and fall back
' to defaults when a read fails. Remove_Sonderzeichen and Restore_Sonderzeichen are a matched
' pair: one turns selected characters into "<#code>" markers for storage, and the other turns such
' markers back into characters when text is read. Other helpers build tooltips, look up a KateID
' for a disk, and capture a screen image behind the search box.
Imports RenleLor.WP_Module1
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports System.Data.OleDb
Imports CABLIB.CAB
Imports CABLIB.CABARCHIVE.NODES
Imports Xceed.Zip
Imports VB = Microsoft.VisualBasic
Partial Public Class frm_SucheErweitert
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Reads a string column from the current mDBr row. Any failure, such as an unknown column or a
    ''' DBNull value, is swallowed and gives "". Tabs become spaces only when marker restoration is
    ''' on, because that check is nested inside it.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, Optional ByVal SonderzeichenWiederherstellen As Boolean = True, Optional ByVal TabsEntfernen As Boolean = False) As String

        Dim ErgText As String = ""

        Try
            ' GetOrdinal resolves the column by name, so a misspelled name ends up in the empty
            ' Catch rather than raising an error.
            ErgText = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))

            If SonderzeichenWiederherstellen = True Then
                ErgText = Restore_Sonderzeichen(ErgText)

                If TabsEntfernen = True Then
                    ErgText = Replace(ErgText, Chr(9), " ")
                End If
            End If


        Catch ex As Exception

        End Try

        Return ErgText

    End Function

    ''' <summary>
    ''' Reads from pDBr rather than mDBr. On failure it returns Nothing, which for Date is the
    ''' minimum date value.
    ''' </summary>
    Private Function pgetDBdatetime(ByVal Spaltenname As String) As Date

        Dim ErgText As Date = Nothing

        Try
            ErgText = pDBr.GetDateTime(pDBr.GetOrdinal(Spaltenname))

        Catch ex As Exception

        End Try

        Return ErgText

    End Function

    Private Function getDBdatetime(ByVal Spaltenname As String) As Date

        Dim ErgText As Date = Nothing

        Try
            ErgText = mDBr.GetDateTime(mDBr.GetOrdinal(Spaltenname))

        Catch ex As Exception

        End Try

        Return ErgText

    End Function
    ''' <summary>
    ''' Assigns GetValue to a Double through implicit conversion. A DBNull or non-numeric value
    ''' throws, and the Catch then gives back DefaultValue, so callers cannot tell a stored 0 from a
    ''' failed read when the default is 0.
    ''' </summary>
    Private Function pgetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double

        Dim ErgText As Double = DefaultValue

        Try
            ErgText = pDBr.GetValue(pDBr.GetOrdinal(Spaltenname))

        Catch ex As Exception
            ErgText = DefaultValue
        End Try

        Return ErgText

    End Function

    ''' <summary>
    ''' Works like pgetDBZahl but reads the mDBr reader.
    ''' </summary>
    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double

        Dim ErgText As Double = DefaultValue

        Try
            ErgText = mDBr.GetValue(mDBr.GetOrdinal(Spaltenname))


        Catch ex As Exception
            ErgText = DefaultValue
        End Try

        Return ErgText

    End Function

    ''' <summary>
    ''' Disposes the connection as soon as it reports Closed, so each mConn.Close(), such as the one
    ''' in FormClosing, also releases it. Form1_Load creates a new connection object for this field.
    ''' </summary>
    Private Sub mConn_StateChange(sender As Object, e As System.Data.StateChangeEventArgs) Handles mConn.StateChange

        If e.CurrentState = ConnectionState.Closed Then
            mConn.Dispose()
        End If
    End Sub

    Private Sub pConn_StateChange(sender As Object, e As System.Data.StateChangeEventArgs) Handles pConn.StateChange

        If e.CurrentState = ConnectionState.Closed Then
            pConn.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Encodes characters as "&lt;#n&gt;" markers, where n is the character code. With
    ''' NurFehlerAbfangen False, every code in the Case list is replaced; for example a tab, code 9,
    ''' becomes "&lt;#9&gt;". With it True, only Chr(0) and the apostrophe are encoded.
    ''' LeerzeichenErhalten False also encodes spaces. MaxTextLaenge above 0 trims the result so
    ''' that no marker is left cut in half.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional NurFehlerAbfangen As Boolean = False) As String
        Dim ErgText As String = Text

        'Aufzählung der UTF-8 Kodierung   aus  http://www.taw.formulare.fzd.bayern.de/forms_utils/docs/out/uni_liste.htm#SPACING
        '0000	0000	0000 0000 bis	007F	0111 1111	00 - 7F	00 - 7F	0 bis  127   alle bis auf "Zeilenumbruch, Tabulatoren, Leerzeichen" aussondern.

        'Die Kodierung in UFT-8 beginnt bei den ohne Bedeutung
        'These Bytes are also control Characters        00-08    => 0 bis 8
        'Linesection Character			                0A 	     => 10
        'lodgesection Character		                0B	     => 11
        'several additional Line- related Characters	0C-0D	 => 12-13
        'These Bytes are also control Characters        0E-1F	 => 14-31


        '######   Zeichen entfernen   #####
        If NurFehlerAbfangen = False Then
            Dim i As Double = 0
            ' Each code is tested with InStr before Replace, so text without that character is not
            ' rebuilt. Binary compare keeps the replacement case-exact.
            For i = 0 To 255

                Select Case i
                    Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                        'Nur das LeerZeichen "32" ist gewollt.
                        If InStr(ErgText, Chr(i)) > 0 Then
                            ErgText = Replace(ErgText, Chr(i), "<#" & Format(i, "") & ">", 1, -1, Microsoft.VisualBasic.vbBinaryCompare)
                        End If

                End Select
            Next
        Else
            'nur einzelne Problemeichen, wie '  "0" oder Hochkommata  abfangen
            If InStr(ErgText, Chr(0)) > 0 Then
                ErgText = Replace(ErgText, Chr(0), "<#0>")
            End If

            If InStr(ErgText, "'") > 0 Then
                ErgText = Replace(ErgText, "'", "<#39>",,, Microsoft.VisualBasic.vbBinaryCompare)
            End If

        End If

        If LeerzeichenErhalten = False Then
            ErgText = Replace(ErgText, " ", "<#32>",,, Microsoft.VisualBasic.vbBinaryCompare)
        End If
        If MaxTextLaenge > 0 Then
            'ab MaxLaenge                                       nochmal die letzten eingefügten Sonderzeichen entfernen.
            Dim SZposBeginn As Integer
            Dim SZposEnde As Integer

            ' If the length limit falls exactly on the start of a marker, the text is cut just
            ' before it, so the marker cannot survive only as "<".
            If Mid(ErgText, MaxTextLaenge, 2) = "<#" Then ErgText = Strings.Left(ErgText, MaxTextLaenge - 1)
            ErgText = GBFF.TextMaxLaenge(ErgText, MaxTextLaenge)
            ' Only the last marker opening is checked, since only the tail of the text can have
            ' been cut.
            SZposBeginn = InStrRev(ErgText, "<#")
            If SZposBeginn > 0 Then
                'Hier nur prüfen das es noch ein Ende gibt.
                SZposEnde = InStr(SZposBeginn, ErgText, ">")
                ' The Like test is true when any non-digit follows "<#". The tail is dropped only
                ' when no ">" follows and nothing but digits remain. For example, "xy<#1" gives
                ' position 3, no ">", and the tail "1", so the result is "xy". A tail such as
                ' "<#ab" is left unchanged.
                If SZposEnde = 0 AndAlso Not (Mid(ErgText, SZposBeginn + 2) Like "*[!0-9]*") Then
                    'Still löschen, damit es nicht einzelne Nummern weiterhin gibt Bsp. <#34 auf der Zieldatenbank.
                    ErgText = Strings.Left(ErgText, SZposBeginn - 1)

                End If


            End If

        End If

        Return ErgText

    End Function

    ''' <summary>
    ''' Reverses Remove_Sonderzeichen. Each pass finds the first "&lt;#" and the next "&gt;", reads
    ''' the number between them with Val, and replaces every copy of that marker at once. For
    ''' example, "A&lt;#9&gt;B&lt;#9&gt;" has its marker at position 2 and "&gt;" at 5, so RemChar
    ''' is "9" and both markers become Chr(9).
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String

        Dim ErgText As String = Text


        Dim RemChar As String = ""
        Dim Textumwandeln As String = Text
        Dim SondertextPos As Integer = InStr(1, Textumwandeln, "<#")
        Dim textende As Integer
        Dim asci As Integer

        While SondertextPos > 0
            SondertextPos = InStr(1, Textumwandeln, "<#")

            If SondertextPos > 0 Then
                textende = InStr(SondertextPos + 1, Textumwandeln, ">")
                If textende > 0 Then
                    ' The Mid call takes the whole marker, for example "<#9>". The two lines after
                    ' it strip the trailing ">" and the leading "<#", leaving only the digits.
                    RemChar = Mid(Textumwandeln, SondertextPos, textende - SondertextPos + 1)
                    RemChar = Strings.Left(RemChar, Len(RemChar) - 1)
                    RemChar = Strings.Right(RemChar, Len(RemChar) - 2)

                    asci = Val(RemChar)
                Else
                    ' A "<#" with no later ">" ends decoding, and any markers from that point on
                    ' stay as literal text.
                    Exit While
                End If

                ' Replace changes all equal markers in one pass, so the loop runs once per
                ' distinct marker and not once per occurrence.
                Textumwandeln = Replace(Textumwandeln, "<#" & RemChar & ">", Chr(asci))

            End If

        End While

        ErgText = Textumwandeln


        Return ErgText

    End Function

    Private Sub CreateSupertooltipps()

    End Sub

    ''' <summary>
    ''' Builds and attaches a SuperTooltip to any control-like object. Members of c are late-bound,
    ''' so each optional member read is guarded by Try. aufTT2 selects SuperTooltip2 and an image
    ''' search order; otherwise SuperTooltip1 is used with a shortcut footer.
    ''' </summary>
    Private Sub CreateSuperTooltipp(ByVal c As Object, ByVal Text As String, Optional ByVal AuchGrosseBilder As Boolean = False, Optional ByVal aufTT2 As Boolean = False)
        Dim Allgemein As New SuperTooltipInfo()

        'Header und footer aus div gründen weg lassen
        With Allgemein
            .BodyText = Text
            If aufTT2 = True Then

                .Color = DevComponents.DotNetBar.eTooltipColor.System


                .FooterText = ""
                .HeaderText = ""
                .FooterVisible = False
                .HeaderVisible = False


                ' The image is looked up in a fixed order: first c.cells(1).images.image, then
                ' c.image, and finally the Info_24 resource, so the tooltip always gets an image.
                Dim isok As Boolean = False
                Try
                    .BodyImage = c.cells(1).images.image
                    isok = True
                Catch ex As Exception

                End Try
                If isok = False Then
                    Try
                        .BodyImage = c.image
                        isok = True
                    Catch ex As Exception

                    End Try
                End If
                If isok = False Then
                    .BodyImage = My.Resources.Info_24
                End If


            Else
                ' Unless AuchGrosseBilder is set, only images narrower than 50 pixels are reused,
                ' and wider ones fall back to Info_24.
                If AuchGrosseBilder = False Then
                    Try
                        If c.image IsNot Nothing Then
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
                    If c.image IsNot Nothing Then

                        .BodyImage = c.image
                    Else
                        .BodyImage = My.Resources.Info_24
                    End If
                End If

                .Color = DevComponents.DotNetBar.eTooltipColor.System

                Dim AltShortcuttext As String = ""
                ' Objects without an AlternateShortCutText member throw here, which leaves the
                ' text empty and the footer blank.
                Try
                    AltShortcuttext = c.AlternateShortCutText
                Catch ex As Exception

                End Try
                If AltShortcuttext <> "" Then
                    .FooterText = "[" & WP.LocalizeShortcutText(AltShortcuttext) & "]"
                Else
                    .FooterText = ""
                End If

            End If
            .HeaderText = ""
            .HeaderVisible = False

        End With

        If aufTT2 = True Then
            SuperTooltip2.SetSuperTooltip(c, Allgemein)
        Else
            SuperTooltip1.SetSuperTooltip(c, Allgemein)
        End If


    End Sub


    ''' <summary>
    ''' Closes the connection, which triggers its disposal in mConn_StateChange. It then saves the
    ''' search options, layout and column widths, and removes this form's entry from the main
    ''' window's open-forms menu.
    ''' </summary>
    Private Sub frm_Referenzliste_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            mConn.Close()
        Catch ex As Exception

        End Try


        '###############  Sucheoptionen speichern
        CUsettings.ErweitertSuche.NichtAlleSpalten = chk_Suchen_NurSpalten.Checked
        ' Several settings are stored as negatives ("Nicht..."), so the checkbox value is inverted
        ' here and inverted again in Form1_Load.
        CUsettings.ErweitertSuche.NichtDokVorschauen = Not chk_Suchen_Dokumentvorschauen.Checked
        CUsettings.ErweitertSuche.NichtGanzesWort = Not chk_Suchen_GanzesWort.Checked
        CUsettings.ErweitertSuche.Spalte_Album = chk_Suchen_Spalte_Album.Checked
        CUsettings.ErweitertSuche.Spalte_AufbewOrt = chk_Suchen_Spalte_AufbewOrt.Checked
        CUsettings.ErweitertSuche.Spalte_Bezeichnung = chk_Suchen_Spalte_Bez.Checked
        CUsettings.ErweitertSuche.Spalte_DateienOrdner = chk_Suchen_Spalte_DateienOrdner.Checked
        CUsettings.ErweitertSuche.Spalte_Interpret = chk_Suchen_Spalte_Interpret.Checked
        CUsettings.ErweitertSuche.Spalte_Notiz = chk_Suchen_Spalte_Notiz.Checked
        CUsettings.ErweitertSuche.Spalte_Nummer = chk_Suchen_Spalte_Nummer.Checked
        CUsettings.ErweitertSuche.Spalte_OrdnerNotiz = chk_Suchen_Spalte_Notizen.Checked
        CUsettings.ErweitertSuche.Spalte_Titel = chk_Suchen_Spalte_Titel.Checked
        CUsettings.ErweitertSuche.Spalte_ID3Tags = chk_Suchen_Spalte_ID3Tag.Checked
        CUsettings.ErweitertSuche.SuchoptCollapsed = Not ExpandablePanel_Suchoptionen.Expanded

        CUsettings.ErweitertSuche.AdvancedMaximized = (Me.WindowState = FormWindowState.Maximized)
        ' The window is set back to Normal before Bounds is read, so the saved bounds are the
        ' restored size and not the maximized screen area. The maximized flag is kept separately
        ' on the line before.
        Me.WindowState = FormWindowState.Normal
        CUsettings.ErweitertSuche.AdvandedBounds = Me.Bounds


        ' Eight result-tree columns are assumed; column indexes 0 to 7 must exist or this handler
        ' throws.
        CUsettings.ErweitertSuche.Col0 = Tree_Suchergebnis.Columns(0).Width.Absolute
        CUsettings.ErweitertSuche.Col1 = Tree_Suchergebnis.Columns(1).Width.Absolute
        CUsettings.ErweitertSuche.Col2 = Tree_Suchergebnis.Columns(2).Width.Absolute
        CUsettings.ErweitertSuche.Col3 = Tree_Suchergebnis.Columns(3).Width.Absolute
        CUsettings.ErweitertSuche.Col4 = Tree_Suchergebnis.Columns(4).Width.Absolute
        CUsettings.ErweitertSuche.Col5 = Tree_Suchergebnis.Columns(5).Width.Absolute
        CUsettings.ErweitertSuche.Col6 = Tree_Suchergebnis.Columns(6).Width.Absolute
        CUsettings.ErweitertSuche.Col7 = Tree_Suchergebnis.Columns(7).Width.Absolute

        WP.Save_CU_Settings("")


        Dim k As ButtonItem = Nothing
        ' Matches the menu entry by comparing its Tag with this form's Name. If none matches, k
        ' stays Nothing and the Remove below is wrapped in Try.
        For Each btn As ButtonItem In My.Forms.frmMain.btn_OpenForms.SubItems

            If btn.Tag = Me.Name Then
                k = btn
                Exit For
            End If
        Next
        Try
            My.Forms.frmMain.btn_OpenForms.SubItems.Remove(k)
        Catch ex As Exception

        End Try



    End Sub

    Private Sub frm_SucheErweitert_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape during a running search only disables the cancel button, and only while that
        ' button is still enabled, so repeated presses have no further effect.
        If Asc(e.KeyChar) = Keys.Escape Then
            If Panel_SucheLaeuft.Visible = True And btn_SucheAbbrechen.Enabled = True Then
                btn_SucheAbbrechen.Enabled = False
            End If
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.CenterToParent()
        ' Picks a unique PNG file name under SessionTemp for the screen capture that SuchProgBack
        ' writes. That method deletes this file before choosing a new name.
        SPBack = Guid.NewGuid.ToString & ".png"

        ' The font is adjusted only when FontHeight falls outside 14 to 16.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            GBFunc.SchriftGroesseAnpassen(Me)
        End If

        Me.BackColor = Color.WhiteSmoke


        mConn = New System.Data.OleDb.OleDbConnection(WP_Module1.oConnConStr)

        setLangTexte()

        CreateSupertooltipps()
        lbl_Info.Text = ""
        lbl_Suchinfo.Text = ""


        '#####  Suche Layout einstellen  ######
        Panel_SucheLaeuft.Dock = DockStyle.Fill
        Panel_SucheLaeuft.Visible = False


        Tree_Suchergebnis.Dock = DockStyle.Fill
        Tree_Suchergebnis.Visible = True


        txt_Benutzersuche.AutoCompleteCustomSource = CUsettings.Suchen.AutoComplete


        GBgetIcon = New cls_getIcons()

        chk_DisablTooltipps.Checked = CUsettings.ErweitertSuche.HideToolTipps
        '############  Suche  ##
        If CUsettings.ErweitertSuche.AdvandedBounds.Width > 30 Then
            Me.Bounds = CUsettings.ErweitertSuche.AdvandedBounds
        End If
        If CUsettings.ErweitertSuche.AdvancedMaximized = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        chk_Suchen_GanzesWort.Checked = Not CUsettings.ErweitertSuche.NichtGanzesWort
        chk_Suchen_Dokumentvorschauen.Checked = Not CUsettings.ErweitertSuche.NichtDokVorschauen

        chk_Suchen_Alles.Checked = Not CUsettings.ErweitertSuche.NichtAlleSpalten
        chk_Suchen_NurSpalten.Checked = CUsettings.ErweitertSuche.NichtAlleSpalten
        Panel_SuchenSpalten.Visible = CUsettings.ErweitertSuche.NichtAlleSpalten

        ' If every search column is off, all of them are switched on, so a column-restricted
        ' search always has at least one column.
        If CUsettings.ErweitertSuche.Spalte_Album = False And CUsettings.ErweitertSuche.Spalte_AufbewOrt = False And CUsettings.ErweitertSuche.Spalte_Bezeichnung = False And CUsettings.ErweitertSuche.Spalte_DateienOrdner = False And CUsettings.ErweitertSuche.Spalte_Interpret = False And CUsettings.ErweitertSuche.Spalte_Notiz = False And CUsettings.ErweitertSuche.Spalte_Nummer = False And CUsettings.ErweitertSuche.Spalte_OrdnerNotiz = False And CUsettings.ErweitertSuche.Spalte_Titel = False And CUsettings.ErweitertSuche.Spalte_ID3Tags = False Then
            CUsettings.ErweitertSuche.Spalte_Album = True
            CUsettings.ErweitertSuche.Spalte_AufbewOrt = True
            CUsettings.ErweitertSuche.Spalte_Bezeichnung = True
            CUsettings.ErweitertSuche.Spalte_DateienOrdner = True
            CUsettings.ErweitertSuche.Spalte_Interpret = True
            CUsettings.ErweitertSuche.Spalte_Notiz = True
            CUsettings.ErweitertSuche.Spalte_Nummer = True
            CUsettings.ErweitertSuche.Spalte_OrdnerNotiz = True
            CUsettings.ErweitertSuche.Spalte_Titel = True
            CUsettings.ErweitertSuche.Spalte_ID3Tags = True

        End If
        chk_Suchen_Spalte_Album.Checked = CUsettings.ErweitertSuche.Spalte_Album
        chk_Suchen_Spalte_AufbewOrt.Checked = CUsettings.ErweitertSuche.Spalte_AufbewOrt
        chk_Suchen_Spalte_Bez.Checked = CUsettings.ErweitertSuche.Spalte_Bezeichnung
        chk_Suchen_Spalte_DateienOrdner.Checked = CUsettings.ErweitertSuche.Spalte_DateienOrdner
        chk_Suchen_Spalte_Interpret.Checked = CUsettings.ErweitertSuche.Spalte_Interpret
        chk_Suchen_Spalte_Notiz.Checked = CUsettings.ErweitertSuche.Spalte_Notiz
        chk_Suchen_Spalte_Nummer.Checked = CUsettings.ErweitertSuche.Spalte_Nummer
        chk_Suchen_Spalte_Notizen.Checked = CUsettings.ErweitertSuche.Spalte_OrdnerNotiz
        chk_Suchen_Spalte_Titel.Checked = CUsettings.ErweitertSuche.Spalte_Titel
        chk_Suchen_Spalte_ID3Tag.Checked = CUsettings.ErweitertSuche.Spalte_ID3Tags
        If CUsettings.ErweitertSuche.SuchoptCollapsed = True Then
            ExpandablePanel_Suchoptionen.Expanded = False
        Else
            ExpandablePanel_Suchoptionen.Expanded = True
            ' The options panel is given a taller height when the column checkbox panel is shown.
            If CUsettings.ErweitertSuche.NichtAlleSpalten = True Then
                ExpandablePanel_Suchoptionen.Height = 316
            Else
                ExpandablePanel_Suchoptionen.Height = 116
            End If
        End If


        ' Set explicitly here because chk_Suchen_NurSpalten_CheckedChanged ignores changes until
        ' LoadComplete is True.
        Panel_SuchenSpalten.Visible = chk_Suchen_NurSpalten.Checked

        ' The rest of the start-up is handed to tmr_Load, after Load has returned.
        tmr_Load.Enabled = True
    End Sub
    Private Sub chk_Suchen_NurSpalten_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Suchen_NurSpalten.CheckedChanged

        ' Changes made while the form is still loading are ignored, which keeps Form1_Load in
        ' control of the initial visibility.
        If LoadComplete = True Then
            Panel_SuchenSpalten.Visible = chk_Suchen_NurSpalten.Checked
        End If

    End Sub

    Private Sub btn_Abbrechen_Click(sender As Object, e As EventArgs) Handles btn_Abbrechen.Click

        Me.Close()

    End Sub




    ''' <summary>
    ''' Uses its own local connection, command and reader, which hide the class fields of the same
    ''' names, so it does not touch the shared mConn or mDBr. Only the first row is read. If there
    ''' is no row, GetString throws and the method returns "". A Nothing DiskID is sent as "".
    ''' </summary>
    Private Function getKateIDfromDiskID(ByVal DiskID As String) As String
        Dim RetVal As String = ""
        Dim mConn As OleDbConnection = New System.Data.OleDb.OleDbConnection(WP_Module1.oConnConStr)
        Dim mCmd As New OleDbCommand
        mCmd.Connection = mConn
        Dim mDBr As OleDbDataReader = Nothing
        mCmd.CommandText = "SELECT KateID FROM DiskList WHERE DiskID=?"
        mCmd.Parameters.AddWithValue("@DiskID", If(DiskID, ""))

        Try
            mConn.Open()
            mDBr = mCmd.ExecuteReader
            mDBr.Read()
            Try

                RetVal = mDBr.GetString(0)


            Catch ex As Exception

            End Try
        Finally
            ' The Finally block releases the reader, connection and command even when Open or
            ' ExecuteReader throws. That exception still reaches the caller, because there is no
            ' Catch at this level.
            If mDBr IsNot Nothing Then mDBr.Close()

            mConn.Close()
            mConn.Dispose()
            mCmd.Dispose()
        End Try

        Return RetVal


    End Function


#Region "Progressbar Hintergrund"

    ''' <summary>
    ''' Copies the screen area behind txt_Benutzersuche, with a 3-pixel margin above and to the
    ''' left, into a bitmap and saves it as a new PNG in SessionTemp. The previous capture file is
    ''' deleted first.
    ''' </summary>
    Private Sub SuchProgBack()
        pic_Progress_Suche.Size = txt_Benutzersuche.Size
        Dim bm As New System.Drawing.Bitmap(txt_Benutzersuche.Width + 3, txt_Benutzersuche.Height + 3)
        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        gr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        ' Moving focus and calling DoEvents lets pending paint messages run, so the screen is
        ' redrawn before it is copied.
        Panel3.Focus()
        My.Application.DoEvents()


        ' The source point is 3 pixels above and left of the text box. The bitmap is 3 pixels
        ' larger in each direction, which makes it cover exactly that offset area.
        gr.CopyFromScreen(txt_Benutzersuche.PointToScreen(New Point(-3, -3)), New Point(0, 0), New Size(txt_Benutzersuche.Size.Width + 3, txt_Benutzersuche.Size.Height + 3))
        Try
            IO.File.Delete(SessionTemp & SPBack)
        Catch ex As Exception

        End Try
        ' A new file name is chosen on every call, so a file whose deletion failed is not
        ' overwritten. Save errors are ignored, and in that case no image file exists under the
        ' new name.
        SPBack = Guid.NewGuid.ToString & ".png"


        Try

            bm.Save(SessionTemp & SPBack, System.Drawing.Imaging.ImageFormat.Png)
        Catch ex As Exception


        End Try
        bm.Dispose()
        gr.Dispose()

    End Sub


#End Region


End Class
