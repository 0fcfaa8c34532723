' Runs a multi-step order form: step 1 picks an article from ListView1, step 2 collects address
' and payment data, and step 3 shows a summary built by BuildZusammenFassung. The shared Schritt
' counter decides what cmd_Weiter and cmd_Zuruck do, and ArtikelIndex, set when an article is
' selected, picks the Artikel entry whose price and flags shape the payment list and fill the
' Bestellung record. Choosing a country (Combo1) rebuilds the payment list and clears the
' salutation (Combo3), whose handler lays out the address panels and rebuilds the list again.
' Choosing a payment entry (Combo4) sets Zahlungsart, discount and shipping costs. Nearly every
' input change reruns PruefeAngaben, which marks each field and sets cmd_Weiter.Enabled to the
' overall result.
Partial Public Class GB_Bestellform
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button and both text boxes stay disabled for the whole blocking request, so the user
        ' cannot start a second check or edit the numbers while one is running.
        Button1.Enabled = False
        Label1.Text = ""
        txt_Kto.Enabled = False
        txt_BLZ.Enabled = False
        ' Both fields go through AllowedChars with the digit set before the query string is built,
        ' and the cleaned text is written back into the boxes. Writing it back raises their
        ' TextChanged handlers, which rerun PruefeAngaben.
        txt_BLZ.Text = GBFunc.AllowedChars(txt_BLZ.Text, "0123456789")
        txt_Kto.Text = GBFunc.AllowedChars(txt_Kto.Text, "0123456789")

        ' Lets the form repaint the disabled controls and the cleared label before the synchronous
        ' download below holds the UI thread.
        My.Application.DoEvents()

        Dim dnUrl As String = GBInet.LinkDurchLinkID(9)
        ' BLZ and account number are appended as plain query parameters. The reply is expected to
        ' be a short status code string, which the Select below turns into a message.
        Dim http_result As String = GBInet.HttpDownloadString(dnUrl & "?blz=" & txt_BLZ.Text & "&kto=" & txt_Kto.Text, "", "", False, 30000)
        Dim txt As String = ""

        Select Case http_result
            ' "ERR" and "-200" both count as a connection failure. "0" is the only reply reported
            ' as OK.
            Case "ERR", "-200"
                txt = "Keine Verbindung zum Server"
            Case "0"
                txt = "OK"
            Case "-6"
                txt = "Bank nicht gefunden"
            Case "-1"
                txt = "Bank nicht gefunden, ungültige BLZ o.ä."
            Case "1"
                txt = "Unbekannte Prüfziffernmethode"
            Case "2"
                txt = "Nicht implementierte Prüfziffernmethode"
            Case "3"
                txt = "Diese Bank verwendet keine Prüfziffern"
            Case "4"
                txt = "Dies ist eine spezielle Kontonummer, bei der keine Prüfung möglich ist."
            Case "11"
                txt = "Kontonummer ist länger als 10 Zeichen"
            Case "12"
                txt = "Kontonummer enthällt nicht nur Ziffern"
            Case "13"
                txt = "Kontonummer falsch, Prüfziffer passt nicht"
            Case "14"
                txt = "Unzulässige Kontonummer"
            Case "15"
                txt = "Kontoziffernart ungültig"
            Case "16"
                txt = "Kontonummer muß genau acht Stellen lang sein"
            Case "17"
                txt = "Kontonummer muß genau neun Stellen lang sein"
            Case "18"
                txt = "Kontonummer muß genau sieben Stellen lang sein"
            Case "19"
                txt = "Kontonummer muß acht oder zehn Stellen lang sein"
            Case "20"
                txt = "Kontonummer muß genau zehn Stellen lang sein"
            ' Any reply not listed is shown with the raw reply in parentheses. For example, "99"
            ' gives "Kontonummer kann nicht verifiziert werden (99)".
            Case Else
                txt = "Kontonummer kann nicht verifiziert werden (" & http_result & ")"
        End Select
        Label1.Text = txt

        txt_BLZ.Enabled = True
        txt_Kto.Enabled = True
        Button1.Enabled = True
    End Sub



    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The handler only acts when exactly one item is selected. When the selection is cleared,
        ' nothing is reset, so the labels and buttons keep the last article.
        If (ListView1.SelectedItems.Count = 1) Then
            ' The article index comes from the item's Tag through Val, so a tag without a leading
            ' number yields 0 and selects Artikel(0).
            Dim NewArtikelIndex As Integer = CInt(Val(ListView1.SelectedItems(0).Tag))
            ' ArtikelIndex is the state that the later steps, BuildZahlungliste and
            ' Combo4_SelectedIndexChanged use to read price and flags.
            ArtikelIndex = NewArtikelIndex

            Label2.Text = Artikel(NewArtikelIndex).Bezeichnung
            Label3.Text = Artikel(NewArtikelIndex).Beschreibungstext

            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button6.Enabled = True
            Button8.Enabled = True
        End If
    End Sub

    Private Sub cmd_Weiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Weiter.Click
        ' Schritt 1 moves to the address/payment page. Schritt 2 validates the entries, fills
        ' Bestellung and moves to the summary. Any other value does nothing.
        Select Case Schritt
            Case 1
                Schritt = 2
                cmd_Weiter.Visible = True
                cmd_Zuruck.Visible = True
                ' The payment list is emptied and the country and salutation are reset, so step 2
                ' always starts blank. Resetting Combo1 can raise its handler, which shows
                ' PanelAdresse. The panel lines after this hide it again, so this order matters.
                Combo4.Items.Clear()
                Combo1.SelectedIndex = -1
                Combo3.SelectedIndex = -1
                PanelAdresse.Visible = False
                PanelZahlung.Visible = False
                Panel1.Visible = False
                Panel2.Visible = True
                cmd_Zuruck.Enabled = True
                ' Weiter stays disabled until PruefeAngaben, triggered by later input, finds every
                ' required entry filled.
                cmd_Weiter.Enabled = False
                Label41.Text = Artikel(ArtikelIndex).Bezeichnung
                Label41.Visible = True

                Me.PictureBox1.Visible = True
                Me.Label43.ForeColor = System.Drawing.Color.Black

            Case 2
                Dim s As String
                ' Without a payment entry, the step cannot advance. This guards against Weiter
                ' having been enabled by cmd_Zuruck without a fresh check.
                If Combo4.SelectedIndex = -1 Then
                    cmd_Weiter.Enabled = False
                    Exit Sub
                End If
                s = Trim(LCase(Combo4.Items(Combo4.SelectedIndex)))
                ' Credit-card entries are recognised by words in their display text, not by list
                ' position. The number is checked again here, and on failure the field is cleared
                ' and focused so the user stays on step 2.
                If InStr(s, "kreditkarte") > 0 Or InStr(s, "creditcard") > 0 Or InStr(s, "credit card") > 0 Then
                    txt_CCNr.Text = GBFunc.AllowedChars(txt_CCNr.Text, "0123456789")
                    If Not GBFunc.IsValidCreditCardNumber(txt_CCNr.Text) Then
                        GBFunc.GBmsg(LangTxt(378), LangTxt(379), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                        txt_CCNr.Text = ""
                        txt_CCNr.Focus()
                        Exit Sub
                    End If
                End If
                Panel1.Visible = False
                Panel2.Visible = False
                Panel3.Visible = True
                ' All bank and card fields are blanked first, so a payment method other than LS or
                ' CC ("VK", "NN", "OR") leaves them empty in the order.
                Bestellung.LSKontonummer = ""
                Bestellung.LSBankleitzahl = ""
                Bestellung.LSBankname = ""
                Bestellung.LSKontoinhaber = ""
                Bestellung.CCNummer = ""
                Bestellung.CCPruefziffer = ""
                Bestellung.CCGueltig_bis = ""
                Bestellung.CCName_auf_Karte = ""
                Bestellung.Artikelnummer = Artikel(ArtikelIndex).ArtikelNummer
                Bestellung.Bezeichnung = Artikel(ArtikelIndex).Bezeichnung
                Bestellung.Preis = Artikel(ArtikelIndex).Preis

                Bestellung.Anrede = Combo3.Text
                Bestellung.Firma = txt_Adresse_Firma.Text
                Bestellung.Abteilung = txt_Adresse_Abteilung.Text
                Bestellung.Bestellkennzeichen = txt_Adresse_Bestellkenzeichen.Text
                Bestellung.UstIDNr = txt_Adresse_UstIDnr.Text
                Bestellung.Vorname = txt_Adresse_Vorname.Text
                Bestellung.Name = txt_Adresse_Name.Text
                Bestellung.Strasse = txt_Adresse_Strasse.Text
                Bestellung.Hausnummer = txt_Adresse_Hausnr.Text
                Bestellung.PLZ = txt_Adresse_PLZ.Text
                Bestellung.Ort = txt_Adresse_Ort.Text
                ' The "Welt"/"World" entry stands for any other country, and the actual name is
                ' then taken from Combo5.
                If Combo1.Text = "Welt" Or Combo1.Text = "World" Then
                    Bestellung.Land = Combo5.Text
                Else
                    Bestellung.Land = Combo1.Text
                End If
                Bestellung.Telefon = txt_Adresse_Telefon.Text
                Bestellung.Email = txt_Adresse_Email.Text
                ' Zahlungsart was set by Combo4_SelectedIndexChanged from the chosen entry's text.
                ' Only "LS" and "CC" carry extra payment fields into Bestellung.
                If Bestellung.Zahlungsart = "LS" Then
                    Bestellung.LSKontonummer = GBFunc.AllowedChars(txt_Kto.Text, "0123456789")
                    Bestellung.LSBankleitzahl = GBFunc.AllowedChars(txt_BLZ.Text, "0123456789")
                    Bestellung.LSBankname = txt_Bankname.Text
                    Bestellung.LSKontoinhaber = txt_Kontoinhaber.Text
                    Bestellung.CCNummer = ""
                    Bestellung.CCPruefziffer = ""
                    Bestellung.CCGueltig_bis = ""
                    Bestellung.CCName_auf_Karte = ""
                End If
                If Bestellung.Zahlungsart = "CC" Then
                    Bestellung.LSKontonummer = ""
                    Bestellung.LSBankleitzahl = ""
                    Bestellung.LSBankname = ""
                    Bestellung.LSKontoinhaber = ""
                    Bestellung.CCNummer = GBFunc.AllowedChars(txt_CCNr.Text, "0123456789")
                    Bestellung.CCPruefziffer = GBFunc.AllowedChars(txt_CCpruefziffer.Text, "0123456789")
                    ' Month and year pass through Val and are padded to two and four digits. Month
                    ' text "3" becomes "03", and non-numeric text becomes zeros.
                    Bestellung.CCGueltig_bis = Format(Val(ComboCCgueltigMonat.Text), "00") & "/" & Format(Val(ComboCCgueltigJahr.Text), "0000")
                    Bestellung.CCName_auf_Karte = txt_CCName.Text
                End If

                Schritt = 3
                ' Schritt must already be 3 when the summary is built, so that a later Zurück
                ' returns to step 2.
                BuildZusammenFassung()
                cmd_Weiter.Enabled = False

                Me.PictureBox2.Visible = True
                Me.Label44.ForeColor = System.Drawing.Color.Black
        End Select
    End Sub

    Private Sub cmd_Zuruck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Zuruck.Click
        Select Case Schritt
            ' Going back from step 2 hides both navigation buttons again, because step 1 is driven
            ' by the article list. Going back from step 3 re-enables Weiter without rerunning
            ' PruefeAngaben.
            Case 2
                Schritt = 1
                cmd_Weiter.Visible = False
                cmd_Zuruck.Visible = False
                Panel2.Visible = False
                Panel1.Visible = True
                cmd_Weiter.Enabled = True
                cmd_Zuruck.Enabled = False

            Case 3
                Schritt = 2
                Panel1.Visible = False
                Panel2.Visible = True
                Panel3.Visible = False
                cmd_Weiter.Enabled = True

        End Select
    End Sub

    Private Sub BuildZahlungliste()
        ' The list is rebuilt from scratch, and the payment state is reset to the sentinel "xx",
        ' which matches neither "LS" nor "CC" in step 2, until a new entry is picked.
        Combo4.Items.Clear()
        PanelCC.Visible = False
        PanelLS.Visible = False
        PanelNachnahme.Visible = False
        PanelVorauskasse.Visible = False
        PanelRechnung.Visible = False
        Bestellung.Rabatt = 0
        Bestellung.Versandkosten = 0
        Bestellung.Zahlungsart = "xx"
        With Combo4.Items
            ' Which entries appear depends on the country index, the salutation index and the
            ' article's flags, so positions in Combo4 shift. The code elsewhere therefore
            ' identifies entries by keywords in their text.
            If Combo1.SelectedIndex = 0 Then
                ' The first entry shows the 2% discount that Combo4_SelectedIndexChanged books as
                ' Rabatt. For a price of 49.90, 0.998 is formatted with "##0.00" as 1.00, with the
                ' decimal separator taken from the current culture.
                .Add(LangTxt(380) & " -" & Format(Artikel(ArtikelIndex).Preis * 0.02, "##0.00") & "€")
            End If
            ' Entry 381 is offered only when salutation index 2 is chosen and the article allows
            ' AufRechnung.
            If Combo3.SelectedIndex = 2 And Artikel(ArtikelIndex).AufRechnung Then
                .Add(LangTxt(381))
            End If
            .Add(LangTxt(382))
            .Add(LangTxt(383))
            .Add(LangTxt(384))
            .Add(LangTxt(385))
            ' Entry 386 is offered for country indexes 1 through 25, but not 0 or 26 and above.
            If Combo1.SelectedIndex > 0 And Combo1.SelectedIndex < 26 Then
                .Add(LangTxt(386))
            End If
            ' Entry 387 requires country index 0 and an article without OnlineLieferung.
            If Not Artikel(ArtikelIndex).OnlineLieferung And Combo1.SelectedIndex = 0 Then
                .Add(LangTxt(387))
            End If
        End With

        Combo4.SelectedIndex = -1
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        PanelAdresse.Visible = True
        PanelFirmenname.Visible = False
        PanelAnschrift.Visible = False

        ' The payment list depends on the country, so it is rebuilt first. The salutation reset
        ' below rebuilds it again through the Combo3 handler whenever that index actually changes.
        BuildZahlungliste()
        ' Label31 is shown for indexes 1 through 24. The UstID field and its label are shown for
        ' every index below 25, including 0 and -1.
        If Combo1.SelectedIndex > 0 And Combo1.SelectedIndex < 25 Then
            Label31.Visible = True
        Else
            Label31.Visible = False
        End If
        If Combo1.SelectedIndex < 25 Then
            Label27.Visible = True
            txt_Adresse_UstIDnr.Visible = True
        Else
            Label27.Visible = False
            txt_Adresse_UstIDnr.Visible = False
        End If

        ' Clearing the salutation forces the user to choose it again and hides the name and
        ' company panels through its handler.
        Combo3.SelectedIndex = -1
        Combo3.Focus()
    End Sub

    ''' <summary>
    ''' This handler is attached to Combo3. Index 2 shows the company panel, indexes 0 and 1 show
    ''' the personal-name layout, and anything else, including -1, hides the address and payment
    ''' panels.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Select Case Combo3.SelectedIndex
            Case 2
                PanelFirmenname.Visible = True
                ' The panels are stacked by hand, each placed 4 pixels below the control above it.
                ' When the company panel is hidden, the address panel moves up directly under
                ' Combo3.
                PanelFirmenname.Top = Combo3.Top + Combo3.Height + 4

                PanelAnschrift.Top = PanelFirmenname.Top + PanelFirmenname.Height + 4
                PanelAnschrift.Visible = True
                PanelZahlung.Visible = True

                ' Label32 and Label33, the first-name and last-name markers, are hidden for a
                ' company, matching PruefeAngaben, which checks those fields only when the
                ' salutation is not index 2.
                Label32.Visible = False
                Label33.Visible = False

                txt_Adresse_Firma.Focus()

            Case 0, 1
                PanelFirmenname.Visible = False
                PanelAnschrift.Top = Combo3.Top + Combo3.Height + 4
                PanelAnschrift.Visible = True


                Label32.Visible = True
                Label33.Visible = True

                PanelZahlung.Visible = True
                txt_Adresse_Vorname.Focus()

            Case Else
                PanelFirmenname.Visible = False
                PanelAnschrift.Visible = False
                PanelZahlung.Visible = False


        End Select
        PanelCC.Visible = False
        PanelLS.Visible = False
        PanelNachnahme.Visible = False
        PanelVorauskasse.Visible = False

        ' The selection is dropped and the list rebuilt because the salutation decides whether
        ' entry 381 is offered.
        Combo4.SelectedIndex = -1
        BuildZahlungliste()
    End Sub

    Private Sub Combo4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo4.SelectedIndexChanged
        Dim s As String

        ' Every selection change starts from a neutral state: all payment panels hidden, no
        ' discount, no shipping cost, Zahlungsart "xx".
        PanelCC.Visible = False
        PanelLS.Visible = False
        PanelNachnahme.Visible = False
        PanelVorauskasse.Visible = False
        PanelRechnung.Visible = False
        Bestellung.Rabatt = 0
        Bestellung.Versandkosten = 0
        Bestellung.Zahlungsart = "xx"

        Select Case Combo4.SelectedIndex
            Case -1
                PanelCC.Visible = False
                PanelLS.Visible = False
                PanelNachnahme.Visible = False
                PanelVorauskasse.Visible = False
                PanelRechnung.Visible = False
            Case Else
                PanelCC.Visible = False
                PanelLS.Visible = False
                PanelNachnahme.Visible = False
                PanelVorauskasse.Visible = False
                ' The entry is classified by German or English keywords in its lower-cased text.
                ' The checks run in sequence, so if a text matched several keywords, the last
                ' matching block would win.
                s = Trim(LCase(Combo4.Items(Combo4.SelectedIndex)))
                If InStr(s, "lastschrift") > 0 Then
                    Bestellung.Zahlungsart = "LS"
                    PanelLS.Visible = True
                    txt_Kto.Focus()
                    ' Direct debit earns a discount of 2% of the article price. For a price of 100
                    ' this is 2, the same figure shown in the first list entry.
                    Bestellung.Rabatt = 0.02 * Artikel(ArtikelIndex).Preis
                End If
                If InStr(s, "kreditkarte") > 0 Or InStr(s, "creditcard") > 0 Or InStr(s, "credit card") > 0 Then
                    Bestellung.Zahlungsart = "CC"
                    PanelCC.Visible = True
                    txt_CCNr.Focus()
                End If
                If InStr(s, "vorauskasse") > 0 Or InStr(s, "cash in advance") > 0 Then
                    Bestellung.Zahlungsart = "VK"
                    PanelVorauskasse.Visible = True
                End If
                If InStr(s, "nachnahme") > 0 Or InStr(s, "c.o.d.") > 0 Or InStr(s, "cash on delivery") > 0 Then
                    Bestellung.Zahlungsart = "NN"
                    ' Cash on delivery adds a fixed shipping cost of 10.
                    Bestellung.Versandkosten = 10
                    PanelNachnahme.Visible = True
                End If
                If InStr(s, "rechnung") > 0 Or InStr(s, "invoice") > 0 Then
                    Bestellung.Zahlungsart = "OR"
                    PanelRechnung.Visible = True
                End If
        End Select
        ' Called last so that the markers and Weiter reflect the newly chosen payment method.
        PruefeAngaben()
    End Sub

    ''' <summary>
    ''' Turns a marker label into a green check mark when the field passes, or a red dot when it
    ''' does not.
    ''' </summary>
    Private Sub InfoLabel(ByVal lbl As Label, ByVal istOk As Boolean)
        If istOk Then
            lbl.Text = "√"
            lbl.ForeColor = Color.Green
        Else
            lbl.Text = "●"
            lbl.ForeColor = Color.Red
        End If
    End Sub

    Private Function PruefeAngaben() As Boolean
        ' The flag only ever goes from True to False. The checks do not stop at the first failure,
        ' so every marker label is refreshed on each call.
        Dim BlaBla As Boolean = True

        If Combo1.SelectedIndex = -1 Then
            BlaBla = False
        End If

        If Combo3.SelectedIndex = -1 Then
            BlaBla = False
        End If
        ' A company salutation (index 2) with a blank or all-space company name fails here, even
        ' before the company field's own marker check further down.
        If Combo3.SelectedIndex = 2 And Trim(txt_Adresse_Firma.Text) = "" Then
            BlaBla = False
        End If
        If Not GBInet.Check_Email_Adress(txt_Adresse_Email.Text) Then
            BlaBla = False
            InfoLabel(Label39, False)
        Else
            InfoLabel(Label39, True)
        End If

        If txt_Adresse_Hausnr.Text = "" Then
            BlaBla = False
            InfoLabel(Label35, False)
        Else
            InfoLabel(Label35, True)
        End If

        If Combo3.SelectedIndex <> 2 Then
            If txt_Adresse_Vorname.Text = "" Then
                BlaBla = False
                InfoLabel(Label32, False)
            Else
                InfoLabel(Label32, True)
            End If
            If txt_Adresse_Name.Text = "" Then
                BlaBla = False
                InfoLabel(Label33, False)
            Else
                InfoLabel(Label33, True)
            End If
        Else
            ' The UstID number is required only for a company with a country index from 1 through
            ' 23. For other countries, its marker is left as it was.
            If Combo1.SelectedIndex > 0 And Combo1.SelectedIndex < 24 Then
                If txt_Adresse_UstIDnr.Text = "" Then
                    BlaBla = False
                    InfoLabel(Label31, False)
                Else
                    InfoLabel(Label31, True)
                End If
            End If

            If txt_Adresse_Firma.Text = "" Then
                BlaBla = False
                InfoLabel(Label30, False)
            Else
                InfoLabel(Label30, True)
            End If
        End If
        If txt_Adresse_Ort.Text = "" Then
            BlaBla = False
            InfoLabel(Label37, False)
        Else
            InfoLabel(Label37, True)
        End If

        If txt_Adresse_PLZ.Text = "" Then
            BlaBla = False
            InfoLabel(Label36, False)
        Else
            InfoLabel(Label36, True)
        End If

        If txt_Adresse_Strasse.Text = "" Then
            BlaBla = False
            InfoLabel(Label34, False)
        Else
            InfoLabel(Label34, True)
        End If

        If txt_Adresse_Telefon.Text = "" Then
            BlaBla = False
            InfoLabel(Label38, False)
        Else
            InfoLabel(Label38, True)
        End If

        If Combo4.SelectedIndex = -1 Then
            BlaBla = False
        Else
            Dim s As String
            Dim z As String
            Dim c As String
            Dim v As String

            s = Trim(LCase(Combo4.Items(Combo4.SelectedIndex)))
            ' The payment checks use the same keyword matching as Combo4_SelectedIndexChanged.
            ' Only direct debit and credit card add conditions, so the other methods pass with the
            ' address checks alone.
            If InStr(s, "lastschrift") > 0 Then
                z = GBFunc.AllowedChars(txt_Kto.Text, "0123456789")
                ' After removing non-digits, the account number must have 3 to 10 digits. For
                ' example, "12-34" becomes "1234" and passes.
                If Len(z) < 3 Or Len(z) > 10 Then
                    BlaBla = False
                    InfoLabel(Label53, False)
                Else
                    InfoLabel(Label53, True)
                End If

                c = GBFunc.AllowedChars(txt_BLZ.Text, "0123456789")
                ' The bank code must have exactly 8 digits after filtering.
                If Len(c) <> 8 Then
                    BlaBla = False
                    InfoLabel(Label54, False)
                Else
                    InfoLabel(Label54, True)
                End If

                If txt_Bankname.Text = "" Then
                    BlaBla = False
                    InfoLabel(Label55, False)
                Else
                    InfoLabel(Label55, True)
                End If

                If txt_Kontoinhaber.Text = "" Then
                    BlaBla = False
                    InfoLabel(Label56, False)
                Else
                    InfoLabel(Label56, True)
                End If
            End If
            If InStr(s, "kreditkarte") > 0 Or InStr(s, "creditcard") > 0 Or InStr(s, "credit card") > 0 Then
                v = GBFunc.AllowedChars(txt_CCNr.Text, "0123456789")
                If Not GBFunc.IsValidCreditCardNumber(v) Then
                    BlaBla = False
                    InfoLabel(Label48, False)
                Else
                    InfoLabel(Label48, True)
                End If

                If ComboCCgueltigMonat.SelectedIndex = -1 Then
                    BlaBla = False
                    InfoLabel(Label49, False)
                Else
                    InfoLabel(Label49, True)
                End If
                If ComboCCgueltigJahr.SelectedIndex = -1 Then
                    BlaBla = False
                    InfoLabel(Label52, False)
                Else
                    InfoLabel(Label52, True)
                End If
                ' Name on card and check digits are measured on the raw text and need at least 3
                ' characters. The check-digit field is not filtered here, unlike in step 2.
                If Len(txt_CCName.Text) < 3 Then
                    BlaBla = False
                    InfoLabel(Label51, False)
                Else
                    InfoLabel(Label51, True)
                End If
                If Len(txt_CCpruefziffer.Text) < 3 Then
                    BlaBla = False
                    InfoLabel(Label50, False)
                Else
                    InfoLabel(Label50, True)
                End If
            End If
            If InStr(s, "vorauskasse") > 0 Or InStr(s, "cash in advance") > 0 Then

            End If
            If InStr(s, "nachnahme") > 0 Or InStr(s, "c.o.d.") > 0 Or InStr(s, "cash on delivery") > 0 Then

            End If
            If InStr(s, "rechnung") > 0 Or InStr(s, "invoice") > 0 Then

            End If
        End If

        ' The result is both returned and applied to Weiter, so callers that ignore the return
        ' value still update the navigation.
        PruefeAngaben = BlaBla
        cmd_Weiter.Enabled = BlaBla
    End Function


    Private Sub txt_Adresse_Firma_LostFocus(sender As Object, e As EventArgs) Handles txt_Adresse_Firma.LostFocus
        ' Placeholder entries such as "privat", "-" or "keine" are blanked when the field loses
        ' focus. The resulting TextChanged reruns PruefeAngaben, which then marks the company name
        ' as missing.
        Dim vMsg As String = Trim(LCase(txt_Adresse_Firma.Text))
        Select Case vMsg
            Case "privat", "-", "keine", "---"
                txt_Adresse_Firma.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' This and the following change handlers all do the same thing: any edit to a checked field
    ''' reruns PruefeAngaben, so markers and Weiter track the input as the user types.
    ''' </summary>
    Private Sub txt_Adresse_Firma_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Firma.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Vorname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Vorname.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Name.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Strasse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Strasse.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Hausnr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Hausnr.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_PLZ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_PLZ.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Ort_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Ort.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Telefon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Telefon.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Adresse_Email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Adresse_Email.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_CCNr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CCNr.TextChanged
        PruefeAngaben()
    End Sub

    ''' <summary>
    ''' The expiry month and year are checked only for being selected, so picking either one reruns
    ''' the full validation.
    ''' </summary>
    Private Sub ComboCCgueltigMonat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCCgueltigMonat.SelectedIndexChanged
        PruefeAngaben()
    End Sub

    Private Sub ComboCCgueltigJahr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCCgueltigJahr.SelectedIndexChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_CCpruefziffer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CCpruefziffer.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_CCName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CCName.TextChanged
        PruefeAngaben()
    End Sub

    ''' <summary>
    ''' These handlers also run when Button1_Click writes the digit-filtered text back into the
    ''' account and bank-code boxes.
    ''' </summary>
    Private Sub txt_Kto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Kto.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_BLZ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_BLZ.TextChanged
        PruefeAngaben()
    End Sub

    Private Sub txt_Bankname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Bankname.TextChanged
        PruefeAngaben()
    End Sub


End Class
