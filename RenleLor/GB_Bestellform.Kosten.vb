' Computes the cost breakdown of an order and shows it two ways: as a formatted summary in
' RichTextBox1 and as a one-page printed order form. The country buttons set Combo1.SelectedIndex
' to fixed positions, and that index decides shipping cost, VAT and whether the VAT-ID fields
' show. Both BuildZusammenFassung and the print handler therefore rely on that index and on the
' Bestellung fields being filled in first. Printing asks for confirmation, shows a wait indicator,
' prints through PrintDialog1 and PrintDocument1, then switches to the closing panel.
' OnlineCheckLS runs BGW_LS and waits for it while pumping messages.
#Region " Option "

Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports RenleLor.GB_Functions

#End Region

Partial Public Class GB_Bestellform
    Inherits System.Windows.Forms.Form

#Region " Variablen "

#End Region

#Region " Eingabeanforderung "

    ''' <summary>
    ''' Every keystroke in the account-holder box re-runs PruefeAngaben, so validation always
    ''' reflects the current text.
    ''' </summary>
    Private Sub txt_Kontoinhaber_TextChanged(sender As Object, e As EventArgs) Handles txt_Kontoinhaber.TextChanged
        PruefeAngaben()
    End Sub

    ''' <summary>
    ''' Re-validates on each change of the VAT-ID box; its being empty or not also decides the VAT
    ''' branch in BuildZusammenFassung.
    ''' </summary>
    Private Sub txt_Adresse_UstIDnr_TextChanged(sender As Object, e As EventArgs) Handles txt_Adresse_UstIDnr.TextChanged
        PruefeAngaben()
    End Sub

#End Region

#Region " Kostenaufstellung "

    ''' <summary>
    ''' Fills Versandkosten, NettoPreis and MwStPreis on Bestellung from Combo1 and Combo3, then
    ''' writes the letter-style summary into RichTextBox1. Bestellung.Preis is treated as a gross
    ''' price containing 19% VAT. Rabatt is only read, never set here. For online delivery
    ''' Versandkosten is not touched, so it keeps whatever value it already had.
    ''' </summary>
    Private Sub BuildZusammenFassung()
        ' Versandkosten
        If Not Artikel(ArtikelIndex).OnlineLieferung = True Then
            ' Index 0 leaves shipping unchanged. Indexes 1 to 25 cost 4.95, and anything else,
            ' including -1 (nothing selected) or 26 and up, costs 9.95. Because And does not
            ' short-circuit, both comparisons are always evaluated.
            If Combo1.SelectedIndex <> 0 Then
                If Combo1.SelectedIndex > 0 And Combo1.SelectedIndex < 26 Then
                    Bestellung.Versandkosten = 4.95
                Else
                    Bestellung.Versandkosten = 9.95
                End If
            End If
        End If

        ' Nettopreis berechnen
        Bestellung.NettoPreis = Bestellung.Preis / 1.19

        ' Mehrwertsteuer berechnen
        If Combo1.SelectedIndex = 0 Then
            ' Index 0 always charges VAT, even when a VAT ID was entered. Example: Preis 119 gives
            ' NettoPreis 100 and MwStPreis 19.
            Bestellung.MwStPreis = Bestellung.Preis - Bestellung.NettoPreis
        ElseIf Combo1.SelectedIndex = 25 And Combo3.SelectedIndex < 2 Then
            ' For index 25 with Combo3 below 2, VAT is dropped and the net equals the full price.
            ' Example: Preis 119 gives NettoPreis 119 and MwStPreis 0.
            Bestellung.MwStPreis = 0
            Bestellung.NettoPreis = Bestellung.Preis
        ElseIf Not txt_Adresse_UstIDnr.Text = "" Or Combo1.SelectedIndex > 24 Then
            Bestellung.MwStPreis = 0
        Else
            Bestellung.MwStPreis = Bestellung.Preis - Bestellung.NettoPreis
        End If

        With RichTextBox1
            ' After clearing, each assignment to SelectedText inserts at the caret and moves it
            ' past the new text, so the following lines append in order.
            .Text = ""
            .Clear()

            ' The greeting depends on Combo3. Indexes 0 and 1 greet by Name, 2 greets by Firma,
            ' and -1 adds no greeting.
            Select Case Combo3.SelectedIndex
                Case 0
                    .SelectedText = LangTxt(388) & " " & Bestellung.Name & "," & ControlChars.NewLine & ControlChars.NewLine
                Case 1
                    .SelectedText = LangTxt(389) & " " & Bestellung.Name & "," & ControlChars.NewLine & ControlChars.NewLine
                Case 2
                    .SelectedText = LangTxt(390) & " " & Bestellung.Firma & "," & ControlChars.NewLine & ControlChars.NewLine
            End Select
            .SelectedText = LangTxt(391) & ControlChars.NewLine & ControlChars.NewLine
            .SelectedText = LangTxt(392) & ControlChars.NewLine
            .SelectedText = Combo3.Text & ControlChars.NewLine
            ' Only for Combo3 = 2 is a company line inserted before the person's name; the
            ' department is appended after a comma when present.
            If Combo3.SelectedIndex = 2 Then
                If Bestellung.Abteilung = "" Then
                    .SelectedText = Bestellung.Firma & ControlChars.NewLine
                Else
                    .SelectedText = Bestellung.Firma & ", " & Bestellung.Abteilung & ControlChars.NewLine
                End If
            End If
            .SelectedText = Bestellung.Vorname & " " & Bestellung.Name & ControlChars.NewLine
            .SelectedText = Bestellung.Strasse & " " & Bestellung.Hausnummer & ControlChars.NewLine
            .SelectedText = Bestellung.PLZ & " " & Bestellung.Ort & ControlChars.NewLine
            .SelectedText = vbTab & Bestellung.Land & ControlChars.NewLine & ControlChars.NewLine
            If Combo3.SelectedIndex = 2 Then
                .SelectedText = LangTxt(393) & vbTab & Bestellung.Bestellkennzeichen & ControlChars.NewLine
                ' Index 15 uses the literal "ATU-Nr.:" label, matching what Button3 puts on
                ' Label27. All other countries use the localized VAT-ID label.
                If Combo1.SelectedIndex = 15 Then
                    .SelectedText = "ATU-Nr.:" & vbTab & vbTab & Bestellung.UstIDNr & ControlChars.NewLine & ControlChars.NewLine
                Else
                    .SelectedText = LangTxt(394) & vbTab & vbTab & Bestellung.UstIDNr & ControlChars.NewLine & ControlChars.NewLine
                End If
            End If
            ' Bank or card details appear only for Zahlungsart "LS" or "CC". Any other payment
            ' code adds nothing here.
            If Bestellung.Zahlungsart = "LS" Then
                .SelectedText = LangTxt(104) & " " & vbTab & Bestellung.LSKontonummer & ControlChars.NewLine
                .SelectedText = LangTxt(105) & " " & vbTab & Bestellung.LSBankleitzahl & ControlChars.NewLine
                .SelectedText = LangTxt(106) & " " & vbTab & Bestellung.LSBankname & ControlChars.NewLine
                .SelectedText = LangTxt(107) & " " & vbTab & Bestellung.LSKontoinhaber & ControlChars.NewLine
            End If
            If Bestellung.Zahlungsart = "CC" Then
                .SelectedText = LangTxt(110) & " " & vbTab & Bestellung.CCNummer & ControlChars.NewLine
                .SelectedText = LangTxt(111) & " " & vbTab & vbTab & Bestellung.CCGueltig_bis & ControlChars.NewLine
                .SelectedText = LangTxt(112) & " " & vbTab & vbTab & Bestellung.CCPruefziffer & ControlChars.NewLine
                .SelectedText = LangTxt(113) & " " & vbTab & Bestellung.CCName_auf_Karte & ControlChars.NewLine
            End If
            .SelectedText = ControlChars.NewLine

            ' SelectionAlignment and SelectionFont apply to text inserted after them. That is why
            ' they are set before each block: a bold centred article line, then regular
            ' right-aligned price lines.
            .SelectionAlignment = HorizontalAlignment.Center
            .SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            .SelectedText = Bestellung.Artikelnummer & " - " & Bestellung.Bezeichnung & ControlChars.NewLine & ControlChars.NewLine
            .SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            .SelectionAlignment = HorizontalAlignment.Right
            .SelectedText = LangTxt(395) & "    " & Format(Bestellung.NettoPreis, "###,##0.00") & " €" & ControlChars.NewLine
            ' A zero VAT amount is labelled 0%; otherwise the rate comes from MwSt. This follows
            ' the amount, not the country.
            If Bestellung.MwStPreis = 0 Then
                .SelectedText = LangTxt(396) & " (0%):      " & Format(Bestellung.MwStPreis, "###,##0.00") & " €" & ControlChars.NewLine
            Else
                .SelectedText = LangTxt(396) & " (" & Format(MwSt) & "%):      " & Format(Bestellung.MwStPreis, "###,##0.00") & " €" & ControlChars.NewLine
            End If
            ' The discount line appears only for index 0, while the total below always subtracts
            ' Rabatt.
            If Combo1.SelectedIndex = 0 Then
                .SelectedText = LangTxt(397) & "     -" & Format(Bestellung.Rabatt, "###,##0.00") & " €" & ControlChars.NewLine
            End If
            .SelectedText = LangTxt(398) & "      " & Format(Bestellung.Versandkosten, "###,##0.00") & " €" & ControlChars.NewLine
            .SelectedText = "¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯¯" & ControlChars.NewLine
            ' The total is drawn in the control's font family at 12 points bold. Example: 100 net
            ' + 19 VAT + 4.95 shipping - 0 discount shows as 123,95 € under a German number
            ' format.
            .SelectionFont = New Font(.Font.Name, 12, FontStyle.Bold, .Font.Unit)
            .SelectedText = Format(Bestellung.NettoPreis + Bestellung.MwStPreis + Bestellung.Versandkosten - Bestellung.Rabatt, "###,##0.00") & " €"
            .SelectedText = ControlChars.NewLine & "=================="
        End With
    End Sub

#End Region

#Region " Land auswählen "
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Each country button first runs the Weiter step, then hides the country controls and
        ' fixes Combo1 to a preset index. Index 0 gets VAT and the discount line in
        ' BuildZusammenFassung.
        cmd_Weiter_Click(sender, e)
        Label4.Visible = False
        Combo1.Visible = False
        Combo5.Visible = False
        Combo1.SelectedIndex = 0
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        cmd_Weiter_Click(sender, e)
        Combo5.Visible = False
        Label4.Visible = False
        Combo1.Visible = False
        ' Index 15 relabels the VAT-ID field as ATU-Nr.; the summary uses the same label for this
        ' index.
        Label27.Text = "ATU-Nr.:"
        Combo1.SelectedIndex = 15
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        cmd_Weiter_Click(sender, e)
        Combo5.Visible = False
        Label4.Visible = False
        Combo1.Visible = False
        ' Index 25 pairs with Combo3 in the zero-VAT branch of BuildZusammenFassung.
        Combo1.SelectedIndex = 25
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        cmd_Weiter_Click(sender, e)
        Combo5.Visible = False
        Label4.Visible = True
        Combo1.Visible = True
        ' -1 clears the selection and leaves Combo1 visible, so the user must choose a country
        ' from the list.
        Combo1.SelectedIndex = -1
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim index As Integer
        ' FindString returns -1 when no item starts with "Welt", so the entry is added once even
        ' if the button is clicked again.
        If Combo1.FindString("Welt") = -1 Then
            Combo1.Items.Add("Welt")
        End If
        With Combo5.Items
            .Clear()
            ' Combo5 is refilled with the localized entries 209 through 377, 169 in all. Clearing
            ' first keeps repeated clicks from duplicating entries.
            For index = 209 To 377
                .Add(LangTxt(index))
            Next
        End With
        Combo5.Visible = True
        ' Combo5 is placed exactly over Combo1, which is then hidden, so the detailed list takes
        ' its spot on the form.
        Combo5.Left = Combo1.Left
        Combo5.Top = Combo1.Top
        cmd_Weiter_Click(sender, e)
        ' Combo1 is set to wherever "Welt" sits in its list. That position then drives the
        ' shipping and VAT rules that read Combo1.SelectedIndex.
        Combo1.SelectedIndex = Combo1.FindString("Welt")
        Label4.Visible = True
        Combo1.Visible = False
        Label5.Visible = False
        ' The address-type selector stays hidden until an entry in Combo5 is picked.
        Combo3.Visible = False
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim index As Integer
        If Combo1.FindString("Welt") = -1 Then
            Combo1.Items.Add("Welt")
        End If

        With Combo5.Items
            .Clear()
            ' Same flow as Button6 but with the localized entries 157 through 208, 52 in all.
            For index = 157 To 208
                .Add(LangTxt(index))
            Next
        End With
        Combo5.Visible = True
        Combo5.Left = Combo1.Left
        Combo5.Top = Combo1.Top
        cmd_Weiter_Click(sender, e)
        Combo1.SelectedIndex = Combo1.FindString("Welt")
        Label4.Visible = True
        Combo1.Visible = False
        Label5.Visible = False
        Combo3.Visible = False
    End Sub

    Private Sub Combo5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo5.SelectedIndexChanged
        ' Choosing an entry in Combo5 opens the address step and rebuilds the payment list before
        ' the VAT-related fields are shown or hidden.
        PanelAdresse.Visible = True
        PanelFirmenname.Visible = False
        PanelAnschrift.Visible = False

        BuildZahlungliste()

        ' Label31 shows only for indexes 1 to 24. The VAT-ID label and box show for every index
        ' below 25, including 0 and -1.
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

        Label5.Visible = True
        Combo3.Visible = True
        ' Combo3 is reset to -1 and focused, so the address type must be chosen again after each
        ' region change.
        Combo3.SelectedIndex = -1
        Combo3.Focus()

    End Sub

#End Region

#Region " Drucken "

    ''' <summary>
    ''' Runs only after the user confirms in the GBmsg dialog. The final panel is then shown whether
    ''' or not the print dialog was confirmed.
    ''' </summary>
    Private Sub cmd_Print_Click(sender As Object, e As EventArgs) Handles cmd_Print.Click

        ' Abbruch wenn nicht sicher
        If GBFunc.GBmsg(LangTxt(399), LangTxt(400),
                 MsgboxImage.ComputerGeschuetzt,
                 GBMSGButton.YesNo, 2, False, False, "", False, "", 45, False) = MsgBoxResult.No Then Exit Sub

        PictureBox3.Visible = True
        Label45.ForeColor = Color.Black
        With GB_Runder_Progresswait1
            .Visible = True
            .isRunning = True
            ' DoEvents lets the wait indicator paint before the modal print dialog blocks the UI
            ' thread.
            My.Application.DoEvents()
        End With

        PrintDocument1.DocumentName = LangTxt(401) & " - " & Bestellung.Bezeichnung

        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Print runs synchronously and raises PrintDocument1_PrintPage. HasMorePages is never
            ' set, so exactly one page is produced.
            PrintDocument1.Print()
        End If

        GB_Runder_Progresswait1.Visible = False
        GB_Runder_Progresswait1.isRunning = False

        PictureBox4.Visible = True

        Panel3.Visible = False
        Panel4.Visible = True
        cmd_Cancel.Text = LangTxt(402)
        cmd_Weiter.Visible = False
        cmd_Zuruck.Visible = False
    End Sub

    ''' <summary>
    ''' Draws the order form at fixed positions given in millimetres. Each value is multiplied by
    ''' mmm because printer graphics and margins use hundredths of an inch by default. Each
    ''' right-aligned amount is drawn at 180 mm minus its measured width, so it ends at 180 mm.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim AdresseStr As String
        Dim tmpStr As String
        Dim mmm As Single
        Dim p1 As Font
        Dim P1b As Font
        Dim p14b As Font
        Dim P3 As Pen ' Linien im Hauptbereich
        Dim GesamtNettoPositionen As String

        ' Umrechungsfaktor zur Berechnung metrischem in angloamerik System
        mmm = 3.937008

        p1 = New Font("Segoe UI", 9, FontStyle.Regular)
        P1b = New Font("Segoe UI", 9, FontStyle.Bold)
        p14b = New Font("Segoe UI", 14, FontStyle.Bold)

        With e.PageSettings
            .Landscape = False
            .Color = False

            With .Margins
                ' 25 * 3.937008 is about 98.4 hundredths of an inch, which is 25 mm.
                .Bottom = 25 * mmm
                .Left = 25 * mmm
                .Right = 25 * mmm
                .Top = 25 * mmm
            End With
            With .PrinterSettings
                .Copies = 1
                If .CanDuplex Then .Duplex = Duplex.Simplex
                .PrintToFile = False
            End With
        End With

        ' Adresse in der Kopfzeile
        AdresseStr = Combo3.Text & vbNewLine
        If Combo3.SelectedIndex = 2 Then
            AdresseStr = AdresseStr & Bestellung.Firma & vbNewLine
            ' If both Vorname and Name are blank or whitespace after Trim, the person line is
            ' skipped; likewise a blank Abteilung.
            If Trim(Bestellung.Vorname & Bestellung.Name) = "" Then
            Else
                AdresseStr = AdresseStr & Bestellung.Vorname & " " & Bestellung.Name & vbNewLine
            End If
            If Trim(Bestellung.Abteilung) = "" Then
            Else
                AdresseStr = AdresseStr & Bestellung.Abteilung & vbNewLine
            End If
            AdresseStr = AdresseStr &
                    Bestellung.Strasse & " " & Bestellung.Hausnummer & vbNewLine &
                    Bestellung.PLZ & " " & Bestellung.Ort & vbNewLine & Bestellung.Land
        Else
            AdresseStr = AdresseStr &
                    Bestellung.Vorname & " " & Bestellung.Name & vbNewLine &
                    Bestellung.Strasse & " " & Bestellung.Hausnummer & vbNewLine &
                    Bestellung.PLZ & " " & Bestellung.Ort & vbNewLine & Bestellung.Land
        End If

        ' Ausgabe in Druckvorlage
        e.Graphics.DrawString(AdresseStr, p1, Brushes.Black, 30 * mmm, 20 * mmm)

        ' Kundenüberschrift
        e.Graphics.DrawString(LangTxt(547), P1b, Brushes.Black, 30 * mmm, 50 * mmm)

        ' Artikelstammdaten
        e.Graphics.DrawString(LangTxt(403), P1b, Brushes.Black, 25 * mmm, 100 * mmm)
        e.Graphics.DrawString(Bestellung.Bezeichnung, p14b, Brushes.Black, 25 * mmm, 105 * mmm)

        ' Kundenadresse
        If Combo3.SelectedIndex = 2 Then
            e.Graphics.DrawString(LangTxt(549), p1, Brushes.Black, 25 * mmm, 115 * mmm)
            ' The label block for companies has more fields than the private one. Each field takes
            ' its own line, drawn in bold to the right of the labels at 55 mm.
            tmpStr = Bestellung.Anrede & vbNewLine &
                    Bestellung.Firma & vbNewLine & Bestellung.Abteilung & vbNewLine &
                    Bestellung.Bestellkennzeichen & vbNewLine & Bestellung.UstIDNr & vbNewLine &
                    Bestellung.Vorname & vbNewLine & Bestellung.Name & vbNewLine &
                    Bestellung.Strasse & vbNewLine & Bestellung.Hausnummer & vbNewLine &
                    Bestellung.PLZ & vbNewLine & Bestellung.Ort & vbNewLine &
                    Bestellung.Land & vbNewLine & Bestellung.Telefon & vbNewLine & Bestellung.Email
            e.Graphics.DrawString(tmpStr, P1b, Brushes.Black, 55 * mmm, 115 * mmm)
        Else
            e.Graphics.DrawString(LangTxt(548), p1, Brushes.Black, 25 * mmm, 115 * mmm)
            tmpStr = Bestellung.Anrede & vbNewLine &
                    Bestellung.Vorname & vbNewLine & Bestellung.Name & vbNewLine &
                    Bestellung.Strasse & vbNewLine & Bestellung.Hausnummer & vbNewLine &
                    Bestellung.PLZ & vbNewLine & Bestellung.Ort & vbNewLine &
                    Bestellung.Land & vbNewLine & Bestellung.Telefon & vbNewLine & Bestellung.Email
            e.Graphics.DrawString(tmpStr, P1b, Brushes.Black, 55 * mmm, 115 * mmm)
        End If

        ' Preisüberschrift
        e.Graphics.DrawString(LangTxt(404), P1b, Brushes.Black, 25 * mmm, 180 * mmm)
        e.Graphics.DrawString(LangTxt(405), P1b, Brushes.Black, 45 * mmm, 180 * mmm)
        e.Graphics.DrawString(LangTxt(406), P1b, Brushes.Black, 180 * mmm - e.Graphics.MeasureString(LangTxt(406), P1b).Width, 180 * mmm)

        e.Graphics.DrawString(Bestellung.Artikelnummer, p1, Brushes.Black, 25 * mmm, 185 * mmm)
        e.Graphics.DrawString(Bestellung.Bezeichnung, p1, Brushes.Black, 45 * mmm, 185 * mmm)
        e.Graphics.DrawString(LangTxt(395), p1, Brushes.Black, 130 * mmm, 189 * mmm)
        e.Graphics.DrawString(Format(Bestellung.NettoPreis, "###,##0.00") & " €", p1, Brushes.Black, 180 * mmm - e.Graphics.MeasureString(Format(Bestellung.NettoPreis, "###,##0.00") & " €", p1).Width, 189 * mmm)

        If Bestellung.MwStPreis = 0 Then
            e.Graphics.DrawString(LangTxt(407) & " (0%):", p1, Brushes.Black, 130 * mmm, 193 * mmm)
            ' A zero VAT amount is printed as the fixed text 0,00 € rather than through Format.
            e.Graphics.DrawString("0,00 €", p1, Brushes.Black, 180 * mmm - e.Graphics.MeasureString("0,00 €", p1).Width, 193 * mmm)
        Else
            e.Graphics.DrawString(LangTxt(407) & " (" & Format(MwSt) & "%):", p1, Brushes.Black, 130 * mmm, 193 * mmm)
            e.Graphics.DrawString(Format(Bestellung.MwStPreis, "###,##0.00") & " €", p1, Brushes.Black, 180 * mmm - e.Graphics.MeasureString(Format(Bestellung.MwStPreis, "###,##0.00") & " €", p1).Width, 193 * mmm)
        End If
        ' Discount and shipping rows are drawn only when nonzero, unlike the on-screen summary,
        ' which always lists shipping.
        If Not Bestellung.Rabatt = 0 Then
            e.Graphics.DrawString(LangTxt(397), p1, Brushes.Black, 130 * mmm, 197 * mmm)
            e.Graphics.DrawString("-" & Format(Bestellung.Rabatt, "###,##0.00") & " €", p1, Brushes.Black, 180 * mmm - e.Graphics.MeasureString("-" & Format(Bestellung.Rabatt, "###,##0.00") & " €", p1).Width, 197 * mmm)
        End If
        If Not Bestellung.Versandkosten = 0 Then
            e.Graphics.DrawString(LangTxt(398), p1, Brushes.Black, 130 * mmm, 201 * mmm)
            e.Graphics.DrawString(Format(Bestellung.Versandkosten, "###,##0.00") & " €", p1, Brushes.Black, 180 * mmm - e.Graphics.MeasureString(Format(Bestellung.Versandkosten, "###,##0.00") & " €", p1).Width, 201 * mmm)
        End If
        P3 = New Pen(Color.Black, 0.25 * mmm)
        e.Graphics.DrawLine(P3, 130 * mmm, 205 * mmm, 180 * mmm, 205 * mmm)
        e.Graphics.DrawString(LangTxt(408), P1b, Brushes.Black, 130 * mmm, 206 * mmm)

        ' Same sum as the summary total: net + VAT - discount + shipping.
        GesamtNettoPositionen = Format(Bestellung.NettoPreis + Bestellung.MwStPreis - Bestellung.Rabatt + Bestellung.Versandkosten, "###,##0.00") & " €"
        e.Graphics.DrawString(GesamtNettoPositionen, P1b, Brushes.Black, 180 * mmm - e.Graphics.MeasureString(GesamtNettoPositionen, P1b).Width, 206 * mmm)

        ' 2 Haarstriche unter Gesamtrechnung
        e.Graphics.DrawLine(P3, 130 * mmm, 211 * mmm, 180 * mmm, 211 * mmm)
        e.Graphics.DrawLine(P3, 130 * mmm, 212 * mmm, 180 * mmm, 212 * mmm)

        ' Zahlungsweise
        Select Case Bestellung.Zahlungsart
            ' The payment block depends on Zahlungsart. LS and CC list account or card details,
            ' while VK, OR and NN print only a heading. Any other code prints nothing here.
            Case "LS"
                e.Graphics.DrawString(LangTxt(409), P1b, Brushes.Black, 25 * mmm, 215 * mmm)
                e.Graphics.DrawString(LangTxt(104) & " " & Bestellung.LSKontonummer, p1, Brushes.Black, 35 * mmm, 220 * mmm)
                e.Graphics.DrawString(LangTxt(105) & " " & Bestellung.LSBankleitzahl, p1, Brushes.Black, 35 * mmm, 224 * mmm)
                e.Graphics.DrawString(LangTxt(107) & " " & Bestellung.LSKontoinhaber, p1, Brushes.Black, 35 * mmm, 228 * mmm)
                e.Graphics.DrawString(LangTxt(106) & " " & Bestellung.LSBankname, p1, Brushes.Black, 35 * mmm, 232 * mmm)
            Case "CC"
                e.Graphics.DrawString(Combo4.Text, P1b, Brushes.Black, 25 * mmm, 215 * mmm)
                e.Graphics.DrawString(LangTxt(110) & " " & Bestellung.CCNummer, p1, Brushes.Black, 35 * mmm, 220 * mmm)
                e.Graphics.DrawString(LangTxt(112) & " " & Bestellung.CCPruefziffer, p1, Brushes.Black, 35 * mmm, 224 * mmm)
                e.Graphics.DrawString(LangTxt(113) & " " & Bestellung.CCName_auf_Karte, p1, Brushes.Black, 35 * mmm, 228 * mmm)
                e.Graphics.DrawString(LangTxt(111) & " " & Bestellung.CCGueltig_bis, p1, Brushes.Black, 35 * mmm, 232 * mmm)
            Case "VK"
                e.Graphics.DrawString(LangTxt(386), P1b, Brushes.Black, 25 * mmm, 215 * mmm)
            Case "OR"
                e.Graphics.DrawString(Combo4.Text, P1b, Brushes.Black, 25 * mmm, 215 * mmm)
            Case "NN"
                e.Graphics.DrawString(Combo4.Text, P1b, Brushes.Black, 25 * mmm, 215 * mmm)
        End Select

        ' Unterschriftfeld
        e.Graphics.DrawString(LangTxt(410) & " " & Format(Now, "dd.MM.yyyy") & ",  ____________________________________________", p1, Brushes.Black, 25 * mmm, 260 * mmm)

        ' The fonts and the pen are created on every page call, so they are disposed here. The
        ' Brushes members are shared system brushes and are not disposed.
        p1.Dispose()
        P1b.Dispose()
        p14b.Dispose()
        P3.Dispose()

    End Sub

#End Region

#Region " Onlinecheck durchführen "

    ''' <summary>
    ''' Returns only after BGW_LS finishes. The result is whatever value the worker's code has left
    ''' in LSCheckOK, which starts as False. RunWorkerAsync throws InvalidOperationException if the
    ''' worker is already busy.
    ''' </summary>
    Private Function OnlineCheckLS() As Boolean
        LSCheckOK = False
        BGW_LS.RunWorkerAsync()

        My.Application.DoEvents()
        'Wenn der Thread läuft, Programmteil warten lassen
        While BGW_LS.IsBusy
            ' The loop pumps messages instead of blocking, so the form keeps repainting and
            ' handling events while the worker runs.
            My.Application.DoEvents()
        End While

        Return LSCheckOK
    End Function

#End Region

End Class
