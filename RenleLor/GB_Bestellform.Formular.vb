Imports System
Imports RenleLor.GB_Helper
Imports RenleLor.GB_DB_Funktions
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Windows.Forms.ListView


Partial Public Class GB_Bestellform
    Inherits System.Windows.Forms.Form

#Region " Form : GB_Bestellform"

    Private Sub GB_Bestellform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i, ii As Integer
        Dim iItem As System.Windows.Forms.ListViewItem
        Dim jahr As Integer

        Me.TopMost = True

        ' The font is adjusted only when FontHeight falls outside 14 to 16.
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            GBFunc.SchriftGroesseAnpassen(Me)
        End If

        ' The fixed size is set after the font adjustment, and centring follows it, so the form is
        ' centred using its final 715 x 550 size.
        Me.Width = 715
        Me.Height = 550
        CenterToScreen()
        Me.BringToFront()

        Label2.Text = ""
        Label3.Text = ""
        Label60.Text = ""

        ' The wizard always opens at step 1, which matches Panel1 being the only panel made
        ' visible.
        Schritt = 1

        ' SprachTexte für Dialog zuweisen
        SetLangTexte()

        '//Produktbeschreibung
        ReDim Artikel(5) 'festlegen, wie viele Produkte angeboten werden sollen
        ' ReDim Artikel(5) gives indices 0 to 5, so six products. The list loop runs LBound to
        ' UBound, so every slot has to be filled.
        ii = 0
        Artikel(ii).ArtikelNummer = "100-3401a"
        Artikel(ii).Bezeichnung = LangTxt(1485) '"DisCollect "
        Artikel(ii).Preis = 19.95
        Artikel(ii).Beschreibungstext = LangTxt(1491) '"DisCollect mobile access for your "
        Artikel(ii).Icon = 1  '0.. normal (nbr),  1.. mobile (EUROCent)
        Artikel(ii).OnlineLieferung = True
        Artikel(ii).AufRechnung = False

        ii = 1
        Artikel(ii).ArtikelNummer = "100-3402a"
        Artikel(ii).Bezeichnung = LangTxt(1486) '"DisCollect Open"
        Artikel(ii).Preis = 79.95
        Artikel(ii).Beschreibungstext = LangTxt(1492) '"DisCollect "1zu1-System" The easy way to a proper R&D of your company."
        Artikel(ii).Icon = 1
        Artikel(ii).OnlineLieferung = True
        Artikel(ii).AufRechnung = False

        ii = 2
        Artikel(ii).ArtikelNummer = "100-3403a"
        Artikel(ii).Bezeichnung = LangTxt(1487) '"DisCollect Professional"
        Artikel(ii).Preis = 399.95
        Artikel(ii).Beschreibungstext = LangTxt(1493) ' "DisCollect "1zu1-System plus Internet" The easy way to a proper R&D of your company with an additional Online module. See your technical data by your own and connect to your special suppliers."
        Artikel(ii).Icon = 1
        Artikel(ii).OnlineLieferung = True
        Artikel(ii).AufRechnung = False

        '//Produktbeschreibung ohne Rabatt
        ii = 3
        ' Entries 3 to 5 repeat 0 to 2 without the discount, each priced exactly 15.00 higher
        ' (34.95 - 19.95, 94.95 - 79.95, 414.95 - 399.95). They reuse the same description texts
        ' but take their names from 1488 to 1490.
        Artikel(ii).ArtikelNummer = "100-3401"
        Artikel(ii).Bezeichnung = LangTxt(1488) '"DisCollect "
        Artikel(ii).Preis = 34.95
        Artikel(ii).Beschreibungstext = LangTxt(1491) '"DisCollect mobile access for your "
        Artikel(ii).Icon = 0  '0.. normal (nbr),  1.. mobile (EUROCent)
        Artikel(ii).OnlineLieferung = False
        Artikel(ii).AufRechnung = False

        ii = 4
        Artikel(ii).ArtikelNummer = "100-3402"
        Artikel(ii).Bezeichnung = LangTxt(1489) '"DisCollect Open"
        Artikel(ii).Preis = 94.95
        Artikel(ii).Beschreibungstext = LangTxt(1492) '"DisCollect "1zu1-System" The easy way to a proper R&D of your company."
        Artikel(ii).Icon = 0
        Artikel(ii).OnlineLieferung = False
        Artikel(ii).AufRechnung = False

        ii = 5
        Artikel(ii).ArtikelNummer = "100-3403"
        Artikel(ii).Bezeichnung = LangTxt(1490) '"DisCollect Professional"
        Artikel(ii).Preis = 414.95
        Artikel(ii).Beschreibungstext = LangTxt(1493) ' "DisCollect "1zu1-System plus Internet" The easy way to a proper R&D of your company with an additional Online module. See your technical data by your own and connect to your special suppliers."
        Artikel(ii).Icon = 0
        Artikel(ii).OnlineLieferung = False
        Artikel(ii).AufRechnung = False

        '## Panels positionieren
        Panel1.Left = 160
        ' Panels 1 to 4 share the same bounds, so each wizard step covers the others, and all
        ' start hidden.
        Panel1.Top = 56
        Panel1.Width = 550
        Panel1.Height = 420
        Panel1.Visible = False

        Panel2.Left = 160
        Panel2.Top = 56
        Panel2.Width = 550
        Panel2.Height = 420
        Panel2.Visible = False

        Panel3.Left = 160
        Panel3.Top = 56
        Panel3.Width = 550
        Panel3.Height = 420
        Panel3.Visible = False

        Panel4.Left = 160
        Panel4.Top = 56
        Panel4.Width = 550
        Panel4.Height = 420
        Panel4.Visible = False

        ' ListView1
        ListView1.BeginUpdate()

        iItem = New System.Windows.Forms.ListViewItem
        For i = LBound(Artikel) To UBound(Artikel)
            iItem = ListView1.Items.Add(Artikel(i).Bezeichnung, Artikel(i).Icon)
            With iItem
                ' The price uses digit grouping and two decimals, e.g. 1234.5 becomes "1,234.50 €"
                ' under an English culture.
                .SubItems.Add(Format(Artikel(i).Preis, "###,##0.00") & " €")
                ' The row keeps the array index as a string, e.g. "2", so reordering Artikel
                ' changes which product a selected row points to.
                .Tag = Format(i, "") '"i" der Artikelbeschreibung wird für Selected-Event zwischengespeichert
            End With
        Next

        With ListView1
            .FullRowSelect = True
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            .Columns(1).Width = 80
            .Columns(1).TextAlign = HorizontalAlignment.Right
            ' The name column takes what is left after the price column and 24 spare pixels. A 400
            ' pixel list gives 400 - 24 - 80 = 296.
            .Columns(0).Width = .Width - 24 - .Columns(1).Width
            ' Each row takes 34 pixels plus 2 for the border, so six products give 6 * 34 + 2 =
            ' 206. The description panel then sits 4 pixels below the list.
            .Height = ((UBound(Artikel) - LBound(Artikel)) + 1) * 34 + 2
            PanelBeschr.Top = ListView1.Top + ListView1.Height + 4
        End With

        ListView1.EndUpdate()

        ''##################################
        ''Combo1  6-Monatige Zahlungsweisen
        With Combo1.Items
            ' Reads texts 131 to 156 inclusive, which makes 26 entries. Combo index n shows
            ' LangTxt(131 + n).
            For i = 131 To 156
                .Add(GB_Helper.LangTxt(i))
            Next
        End With

        '' Combo3   Formen der Adressanrede
        With Combo3.Items
            ' The order is fixed, so the selected index is 0 for Herr, 1 for Frau and 2 for Firma.
            .Add(LangTxt(128)) 'Herr
            .Add(LangTxt(129)) 'Frau
            .Add(LangTxt(130)) 'Firma
        End With


        jahr = Val(Format(Now, "yyyy"))
        For i = 1 To 12
            ' The months are two-digit text "01" to "12", so the selected index is the month minus
            ' one.
            ComboCCgueltigMonat.Items.Add(Format(i, "00"))
        Next
        ' The expiry years run from the current year Y through Y + 5, which makes six entries as
        ' four-digit text.
        For i = jahr To jahr + 5
            ComboCCgueltigJahr.Items.Add(Format(i, "0000"))
        Next

        ' >> Panels LS+CC

        ''## Seitenansicht Lieferschein
        PanelLS.Left = 156
        ' The side previews share one position at 156, 32 and start hidden, so at most one of them
        ' is visible.
        PanelLS.Top = 32
        PanelLS.Visible = False

        ''## Seitenansicht CC
        PanelCC.Left = 156
        PanelCC.Top = 32
        PanelCC.Visible = False

        ''## Seitenansicht Nachnahme
        PanelNachnahme.Left = 156
        PanelNachnahme.Top = 32
        PanelNachnahme.Visible = False

        ''## Seitenansicht Vorauskasse
        PanelVorauskasse.Left = 156
        PanelVorauskasse.Top = 32
        PanelVorauskasse.Visible = False

        ''## Seitenansicht Rechnung
        PanelRechnung.Left = 156
        PanelRechnung.Top = 32
        PanelRechnung.Visible = False

        ' This must come after the block above that hides all panels, or the first step would not
        ' be shown.
        Panel1.Visible = True
    End Sub

    ' SprachTexte für Dialog zuweisen
    Private Sub SetLangTexte()

        ' Every caption is tied to a fixed text number, so renumbering the language table changes
        ' these labels.
        With Me
            .Text = LangTxt(63) 'Bestellvorgang
            .Label40.Text = LangTxt(63) 'Bestellvorgang
            .Label42.Text = LangTxt(64) 'Artikel auswählen
            .Label43.Text = LangTxt(65) 'Adresse angeben
            .Label44.Text = LangTxt(66) 'Zahlungsweise wählen
            .Label45.Text = LangTxt(67) 'Bestellung absenden - DANKE.
            .Label58.Text = LangTxt(68) 'Seitenansicht...(Lieferschein oder Kreditkarte)

            .cmd_Cancel.Text = LangTxt(2) 'Abbrechen    
            .cmd_Weiter.Text = LangTxt(5) 'Weiter
            .cmd_Zuruck.Text = LangTxt(6) 'Zurück

            .ToolTip2.SetToolTip(Button2, LangTxt(81)) '(Vorschau: eingegebene Rechnungsadr.)
            .ToolTip2.SetToolTip(Button3, LangTxt(82)) '(Vorschau: eingegebene Lieferadr.)
            .ToolTip2.SetToolTip(Button4, LangTxt(83)) '(Vorschau: eingegebene Lieferadr.)
            .ToolTip2.SetToolTip(Button5, LangTxt(84)) '(Ziffer höher)
            .ToolTip2.SetToolTip(Button8, LangTxt(85)) '(Ziffer tiefer)
            .ToolTip2.SetToolTip(Button6, LangTxt(86)) '(Ziffer löschen)
            .ToolTip2.ToolTipTitle = LangTxt(87) 'Info-Assistent

            .Label4.Text = LangTxt(88) 'Bitte geben Sie Verkäufer's Anschrift an...
            .Label29.Text = LangTxt(89) 'Bitte geben Sie Ihre Anschrift an...
            .Label5.Text = LangTxt(90) 'Name      
            .Label6.Text = LangTxt(91) 'Straße, Nr.      
            .Label7.Text = LangTxt(92) 'PLZ
            .Label8.Text = LangTxt(93) 'Ort
            .Label27.Text = LangTxt(94) 'Land
            .Label9.Text = LangTxt(95) 'Firma      
            .Label10.Text = LangTxt(96) 'Telefon
            .Label11.Text = LangTxt(97) 'Fax
            .Label12.Text = LangTxt(98) 'E-mail

            .Label13.Text = LangTxt(99) 'Lieferadresse (optional)
            .Label14.Text = LangTxt(100) 'Name 
            .Label15.Text = LangTxt(101) 'Straße, Nr.      
            .Label16.Text = LangTxt(102) 'PLZ
            .Label17.Text = LangTxt(103) 'Ort
            .Label18.Text = LangTxt(104) 'Land
            .Label19.Text = LangTxt(105) 'Firma      
            .Label20.Text = LangTxt(106) 'Telefon
            .Label21.Text = LangTxt(107) 'Fax
            .ToolTip1.ToolTipTitle = LangTxt(108) 'Info-Assistent
            .ToolTip1.SetToolTip(.PictureBox6, LangTxt(109)) '(gleich wie Rechnungsadresse)

            .Label22.Text = LangTxt(110) 'Lieferschein
            .Label23.Text = LangTxt(111) 'Kreditkarte
            .Label28.Text = LangTxt(112) 'Nachnahme
            .Label24.Text = LangTxt(113) 'Vorauskasse
            .Label26.Text = LangTxt(114) '1mal
            .Label46.Text = LangTxt(115) '6mal
            .Label25.Text = LangTxt(116) 'Bitte geben Sie Ihre Kreditkartennr. an
            .Label47.Text = LangTxt(117) '6 mal
            .Label57.Text = LangTxt(118) 'Ihre Auswahl:
            .Label61.Text = LangTxt(119) 'Um Ihre Bestellung abzusenden, drucken Sie bitte folgende Unterlage aus uns senden dieses ausgedruckte Formular per Post, Fax oder eMail an uns. (Download befindet sich im Ordner "Downloads")
            .cmd_Print.Text = LangTxt(120) 'Drucken       
            .Button7.Text = LangTxt(121) '"..auf Speichern unter Downloadordner klicken"
            .Label59.Text = LangTxt(122) 'Um genau zu sein, auch ohne Druck können Sie Ihre Bestellung VERSCHICKEN.

            .Label62.Text = LangTxt(123) '1Glückliche Kunden
            .Label63.Text = LangTxt(124) '2Glückliche Kunden....
            .Label64.Text = LangTxt(125)
            .Label65.Text = LangTxt(126)
            .Label66.Text = LangTxt(127)

        End With

    End Sub


#End Region

    ''' <summary>
    ''' Removes the temporary order file when the form closes. The existence check means closing
    ''' before any order file was written does nothing.
    ''' </summary>
    Private Sub GB_Bestellform_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If GBFF.FileExist(GBFF.TempPath() & "Bestellung.bs3") Then
            GBFF.DeleteFile(GBFF.TempPath() & "Bestellung.bs3", False, False)
        End If

    End Sub

    ''' <summary>
    ''' Hiding does not raise FormClosing, so the temporary order file stays on disk until the form
    ''' is actually closed.
    ''' </summary>
    Private Sub cmd_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Cancel.Click
        Me.Hide()
        On Error GoTo 0
    End Sub

End Class
