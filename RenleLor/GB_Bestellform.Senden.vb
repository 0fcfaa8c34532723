Imports CircleProgresswait
Imports C1.Win.C1FlexGrid
Imports System.Security.Cryptography
Imports System.Drawing.Image
Imports System.Data.Odbc
Imports RenleLor.de.dordavia.updateservice
Partial Public Class GB_Bestellform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the BGW_LS worker and sets LSCheckOK from the bank-check service's reply. Both input
    ''' fields are first cut down to digits and written back into their text boxes. The query and
    ''' anything read from the boxes afterwards therefore use the stripped values.
    ''' </summary>
    Private Sub BGW_LS_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_LS.DoWork
        txt_BLZ.Text = GBFunc.AllowedChars(txt_BLZ.Text, "0123456789")
        txt_Kto.Text = GBFunc.AllowedChars(txt_Kto.Text, "0123456789")
        My.Application.DoEvents()

        Dim LinkID As String
        ' The service address comes from GBInet.LinkDurchLinkID with id "9". The bank code and
        ' account number are appended as the query parameters blz and kto, and 30000 is passed as
        ' the download's time limit.
        LinkID = GBInet.LinkDurchLinkID(CStr(9))

        Dim httpResult As String
        httpResult = GBInet.HttpDownloadString(LinkID & "?blz=" & txt_BLZ.Text & "&kto=" & txt_Kto.Text, "", "", False, 30000)

        Dim Ergebnis As String
        Ergebnis = ""
        ' Only three kinds of reply mark the account as invalid: "-6", "-1" and codes 11 to 20.
        ' Connection failures ("ERR", "-200") and replies where no check is possible (1 to 4)
        ' count as passing. As a result, an unreachable service does not block a direct-debit
        ' order.
        Select Case httpResult
            Case "ERR"
                Ergebnis = "Keine Verbindung zum Server"
                LSCheckOK = True
            Case "-200"
                Ergebnis = "Keine Verbindung zum Server"
                LSCheckOK = True

            Case "0"
                Ergebnis = "OK"
                LSCheckOK = True
            Case "-6"
                Ergebnis = "Bank nicht gefunden"
                LSCheckOK = False
            Case "-1"
                Ergebnis = "Bank nicht gefunden, ungültige BLZ o.ä."
                LSCheckOK = False
            Case "1"
                Ergebnis = "Unbekannte Prüfziffernmethode"
                LSCheckOK = True
            Case "2"
                Ergebnis = "Nicht implementierte Prüfziffernmethode"
                LSCheckOK = True
            Case "3"
                Ergebnis = "Diese Bank verwendet keine Prüfziffern"
                LSCheckOK = True
            Case "4"
                Ergebnis = "Dies ist eine spezielle Kontonummer, bei der keine Prüfung möglich ist."
                LSCheckOK = True
            Case "11"
                Ergebnis = "Kontonummer ist länger als 10 Zeichen"
                LSCheckOK = False
            Case "12"
                Ergebnis = "Kontonummer enthällt nicht nur Ziffern"
                LSCheckOK = False
            Case "13"
                Ergebnis = "Kontonummer falsch, Prüfziffer passt nicht"
                LSCheckOK = False
            Case "14"
                Ergebnis = "Unzulässige Kontonummer"
                LSCheckOK = False
            Case "15"
                Ergebnis = "Kontoziffernart ungültig"
                LSCheckOK = False
            Case "16"
                Ergebnis = "Kontonummer muß genau acht Stellen lang sein"
                LSCheckOK = False
            Case "17"
                Ergebnis = "Kontonummer muß genau neun Stellen lang sein"
                LSCheckOK = False
            Case "18"
                Ergebnis = "Kontonummer muß genau sieben Stellen lang sein"
                LSCheckOK = False
            Case "19"
                Ergebnis = "Kontonummer muß acht oder zehn Stellen lang sein"
                LSCheckOK = False
            Case "20"
                Ergebnis = "Kontonummer muß genau zehn Stellen lang sein"
                LSCheckOK = False
            ' Any reply not listed counts as passing. For example, "7" sets LSCheckOK to True and
            ' only appears inside the Ergebnis text.
            Case Else
                Ergebnis = "Kontonummer kann verifiziert werden (" & httpResult & ")"
                LSCheckOK = True
        End Select

    End Sub
    ''' <summary>
    ''' Blocks the caller until BGW_CheckObsolete has finished, pumping the message loop so the
    ''' window keeps repainting. It then returns whatever Res_Obsolete the worker left.
    ''' </summary>
    Public Function isProductObsolete() As Boolean
        BGW_CheckObsolete.RunWorkerAsync()
        Res_Obsolete = False
        My.Application.DoEvents()
        ' Busy-wait: other queued UI events are handled inside this loop while the worker runs.
        While BGW_CheckObsolete.IsBusy = True
            My.Application.DoEvents()
        End While
        Return Res_Obsolete
    End Function
    ''' <summary>
    ''' Asks Products1.isObsolete about the current product's GUID and splits the reply on "|".
    ''' Fields 0, 1, 2 and 4 are read. If the call throws, a critical message is shown and the
    ''' product counts as obsolete, so the order stops instead of going ahead unchecked.
    ''' </summary>
    Private Sub BGW_CheckObsolete_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_CheckObsolete.DoWork
        Dim result() As String = New String() {}
        Try
            result = Split(Products1.isObsolete(Product.GUID), "|")
        Catch ex As Exception
            GBFunc.GBmsg(LangTxt(411), LangTxt(412), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
            Res_Obsolete = True
            Exit Sub
        End Try
        ' When field 0 is "2", the reply needs at least five fields, because index 4 is read. If
        ' field 1 is also "2", the product is obsolete with an OK-only notice. Otherwise the user
        ' gets a Yes/No prompt.
        If result(0) = "2" Then
            If result(1) = "2" Then
                GBFunc.GBmsg(result(2) & " " & vbNewLine & vbNewLine & LangTxt(413) & " " & result(4) & vbNewLine & vbNewLine & Product.Name & " " & LangTxt(414), LangTxt(415), GB_Functions.MsgboxImage.Softwarepaket, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                Res_Obsolete = True
            Else
                ' Only a No answer marks the product obsolete. Any other answer leaves
                ' Res_Obsolete as it was.
                If GBFunc.GBmsg(result(2) & " " & vbNewLine & vbNewLine & LangTxt(413) & " " & result(4) & vbNewLine & vbNewLine & LangTxt(416) & " " & Product.Name & " " & LangTxt(417), LangTxt(415), GB_Functions.MsgboxImage.Softwarepaket, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = MsgBoxResult.No Then
                    Res_Obsolete = True
                End If
            End If
        Else
            ' Any other status counts as current. For example, an empty reply splits into {""}, so
            ' field 0 is "" and this branch runs.
            Res_Obsolete = False
        End If
    End Sub
    ''' <summary>
    ''' Order-sending handler. It first locks the wizard's buttons and shows the spinner, then runs
    ''' these checks in order: no process whose name starts with HIDEIP, an internet connection
    ''' within 10000, a product that is not obsolete, and, for LS payment, a passing online bank
    ''' check. After the checks it builds, encrypts and mails the order. Each failed check restores
    ''' the controls and exits.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        PictureBox3.Visible = True
        Label45.ForeColor = Color.Black
        GB_Runder_Progresswait1.Visible = True
        GB_Runder_Progresswait1.isRunning = True
        cmd_Cancel.Enabled = False
        cmd_Zuruck.Enabled = False
        cmd_Weiter.Enabled = False
        RichTextBox1.Enabled = False
        Button7.Enabled = False
        cmd_Print.Enabled = False
        Me.ControlBox = False
        Me.Cursor = Cursors.AppStarting
        Label60.Text = LangTxt(429)
        My.Application.DoEvents()

        Dim theProcesses() As Process
        theProcesses = System.Diagnostics.Process.GetProcesses()
        Dim myProzess As Process
        Dim i As Integer

        ' The name is upper-cased before its first six characters are compared. For example, a
        ' process "hideip_x" becomes "HIDEIP_X", which matches.
        For i = LBound(theProcesses) To UBound(theProcesses)
            myProzess = theProcesses(i)
            If Strings.Left(myProzess.ProcessName.ToUpper(), 6) = "HIDEIP" Then
                Me.Cursor = Cursors.Default
                GBFunc.GBmsg(LangTxt(418), LangTxt(419), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                GB_Runder_Progresswait1.Visible = False
                GB_Runder_Progresswait1.isRunning = False
                cmd_Cancel.Enabled = True
                cmd_Zuruck.Enabled = True
                ' On this failure path and on the connection and mail failures, cmd_Weiter is left
                ' disabled while the other buttons are re-enabled.
                cmd_Weiter.Enabled = False
                RichTextBox1.Enabled = True
                Button7.Enabled = True
                cmd_Print.Enabled = True
                Me.ControlBox = True
                Me.Cursor = Cursors.Default
                PictureBox3.Visible = False
                Label60.Text = ""
                Exit Sub
            End If
        Next

        'Internetcheck 
        If GBInet.isInternetConnected(10000) = False Then
            GBFunc.GBmsg(LangTxt(420), LangTxt(421), GB_Functions.MsgboxImage.Computereinstellung, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
            GB_Runder_Progresswait1.Visible = False
            GB_Runder_Progresswait1.isRunning = False
            cmd_Cancel.Enabled = True
            cmd_Zuruck.Enabled = True
            cmd_Weiter.Enabled = False
            RichTextBox1.Enabled = True
            Button7.Enabled = True
            cmd_Print.Enabled = True
            Me.ControlBox = True
            Me.Cursor = Cursors.Default
            PictureBox3.Visible = False
            Label60.Text = ""
            Exit Sub
        End If

        ' An obsolete product hides the form and exits without resetting the disabled buttons, the
        ' spinner or ControlBox.
        If isProductObsolete() = True Then
            Me.Hide()
            Exit Sub
        End If

        ' For direct debit (LS), OnlineCheckLS must succeed. On failure the wizard goes back to
        ' step 2 with the address, payment and LS panels visible and the account number selected
        ' for correction.
        If Bestellung.Zahlungsart = "LS" Then
            Label60.Text = LangTxt(422)
            My.Application.DoEvents()
            If OnlineCheckLS() = False Then
                GBFunc.GBmsg(LangTxt(423), LangTxt(424), GB_Functions.MsgboxImage.Benutzer_2, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                Schritt = 2
                cmd_Weiter.Visible = True
                cmd_Zuruck.Visible = True
                PanelAdresse.Visible = False
                PanelZahlung.Visible = False
                Label41.Text = Artikel(ArtikelIndex).Bezeichnung
                Label41.Visible = True

                PictureBox3.Visible = False
                Label43.ForeColor = Color.Black
                GB_Runder_Progresswait1.Visible = False
                GB_Runder_Progresswait1.isRunning = False
                cmd_Print.Enabled = True
                Button7.Enabled = True
                RichTextBox1.Enabled = True
                cmd_Cancel.Enabled = True
                cmd_Zuruck.Enabled = True
                cmd_Weiter.Enabled = True
                Me.ControlBox = True
                Panel3.Visible = False
                Panel2.Visible = True
                PanelAdresse.Visible = True
                PanelZahlung.Visible = True
                PanelLS.Visible = True
                txt_Kto.SelectAll()
                txt_Kto.Focus()
                Me.Cursor = Cursors.Default
                Label60.Text = ""
                Exit Sub
            End If
        End If
        Label60.Text = LangTxt(425)
        Dim TmpString As String

        ' Builds the plain-text order record: one "Key=value|" line per field, framed by "---"
        ' lines. The product name and version lines carry no "=" or "|". Prices use
        ' "########0.00", so 19.9 becomes "19.90" with the current culture's decimal separator.
        TmpString = "---"
        TmpString = TmpString & vbNewLine & "Bestellung " & Product.Name
        TmpString = TmpString & vbNewLine & "Version " & Product.Version
        TmpString = TmpString & vbNewLine & "Datum=" & Format(Now(), "dd.MM.yyyy") & "|"
        TmpString = TmpString & vbNewLine & "Uhrzeit=" & Format(Now(), "HH:mm.ss") & "|"

        TmpString = TmpString & vbNewLine & "Anrede=" & Bestellung.Anrede & "|"
        TmpString = TmpString & vbNewLine & "Firma=" & Bestellung.Firma & "|"
        TmpString = TmpString & vbNewLine & "Abteilung=" & Bestellung.Abteilung & "|"
        TmpString = TmpString & vbNewLine & "Bestellkennzeichen=" & Bestellung.Bestellkennzeichen & "|"
        TmpString = TmpString & vbNewLine & "UStIDNr=" & Bestellung.UstIDNr & "|"
        TmpString = TmpString & vbNewLine & "Vorname=" & Bestellung.Vorname & "|"
        TmpString = TmpString & vbNewLine & "Nachname=" & Bestellung.Name & "|"
        TmpString = TmpString & vbNewLine & "Strasse=" & Bestellung.Strasse & "|"
        TmpString = TmpString & vbNewLine & "Hausnr=" & Bestellung.Hausnummer & "|"
        TmpString = TmpString & vbNewLine & "PLZ=" & Bestellung.PLZ & "|"
        TmpString = TmpString & vbNewLine & "Ort=" & Bestellung.Ort & "|"
        TmpString = TmpString & vbNewLine & "Land=" & Bestellung.Land & "|"
        TmpString = TmpString & vbNewLine & "Telefon=" & Bestellung.Telefon & "|"
        TmpString = TmpString & vbNewLine & "Email=" & Bestellung.Email & "|"

        TmpString = TmpString & vbNewLine & "Artikelnummer=" & Bestellung.Artikelnummer & "|"
        TmpString = TmpString & vbNewLine & "Artikelbezeichnung=" & Bestellung.Bezeichnung & "|"
        TmpString = TmpString & vbNewLine & "PreisNetto=" & Format(Bestellung.NettoPreis, "########0.00") & "|"
        TmpString = TmpString & vbNewLine & "PreisMwSt=" & Format(Bestellung.MwStPreis, "########0.00") & "|"
        TmpString = TmpString & vbNewLine & "PreisRabatt=" & Format(Bestellung.Rabatt, "########0.00") & "|"
        TmpString = TmpString & vbNewLine & "PreisVersandkosten=" & Format(Bestellung.Versandkosten, "########0.00") & "|"
        TmpString = TmpString & vbNewLine & "Zahlungsart=" & Bestellung.Zahlungsart & "|"

        ' Only LS and CC add payment-specific lines. NN, VK and OR add none, and any other code
        ' leaves just the Zahlungsart line.
        Select Case Bestellung.Zahlungsart
            Case "LS"
                TmpString = TmpString & vbNewLine & "Kontonummer=" & Bestellung.LSKontonummer & "|"
                TmpString = TmpString & vbNewLine & "Bankleitzahl=" & Bestellung.LSBankleitzahl & "|"
                TmpString = TmpString & vbNewLine & "Bankname=" & Bestellung.LSBankname & "|"
                TmpString = TmpString & vbNewLine & "Kontoinhaber=" & Bestellung.LSKontoinhaber & "|"
            Case "CC"
                TmpString = TmpString & vbNewLine & "CCNummer=" & Bestellung.CCNummer & "|"
                TmpString = TmpString & vbNewLine & "CCgueltigbis=" & Bestellung.CCGueltig_bis & "|"
                TmpString = TmpString & vbNewLine & "CCPruefziffer=" & Bestellung.CCPruefziffer & "|"
                TmpString = TmpString & vbNewLine & "CCKarteninhaber=" & Bestellung.CCName_auf_Karte & "|"
            Case "NN", "VK"
            Case "OR"

        End Select

        ' Appends client system details. RAM is the byte count divided by 1024 twice and rounded
        ' by CInt. For example, 4294967296 bytes gives "4096 MB".
        TmpString = TmpString & vbNewLine & "IP=" & WindowsInfo.InternetIP & "|"
        TmpString = TmpString & vbNewLine & "WindowsVersion=" & Format(WindowsInfo.Windows_Version, "") & "|"
        TmpString = TmpString & vbNewLine & "WindowsServicePack=" & Format(WindowsInfo.Windows_ServicePack, "") & "|"
        TmpString = TmpString & vbNewLine & "DirectX=" & Format(WindowsInfo.DirectX_Version, "") & "|"
        TmpString = TmpString & vbNewLine & "Internetexplorer=" & Format(WindowsInfo.InternetExplorer_Version, "") & "|"
        TmpString = TmpString & vbNewLine & "Mediaplayer=" & Format(WindowsInfo.Windows_MediaPlayer_Version, "") & "|"
        TmpString = TmpString & vbNewLine & "RAM=" & Format(CInt(WindowsInfo.PhysicalRAM / 1024 / 1024), "") & " MB|"
        TmpString = TmpString & vbNewLine & "Sprache=" & Format(WindowsInfo.SystemLanguage, "") & "|"
        TmpString = TmpString & vbNewLine & "---|"

        Dim VerschlString As String
        ' The whole record is encrypted with GBFF.EncryptString128Bit using WC(18) as the key. It
        ' is then written to Bestellung.bs3 in the temp folder, and that file becomes the mail
        ' attachment. The full record only leaves the machine in this encrypted form.
        VerschlString = GBFF.EncryptString128Bit(TmpString, WC(18), True)

        Dim Pfad As String
        Pfad = GBFF.TempPath() & "Bestellung.bs3"
        GBFF.CreateFile(Pfad, VerschlString, False)

        Dim Betreff As String
        Betreff = "Bestellung " & Bestellung.Bezeichnung

        Dim TextBody As String
        ' The mail body is a short summary: article number, email, description, language, gross
        ' total, timestamp and a fixed label. The total is Netto plus MwSt plus Versandkosten
        ' minus Rabatt. For example, 10.00 + 1.90 + 3.00 − 2.00 gives "12.90 €" under
        ' "###,##0.00".
        TextBody = Bestellung.Artikelnummer & vbNewLine & Bestellung.Email & vbNewLine & Bestellung.Bezeichnung _
                   & vbNewLine & Format(WindowsInfo.SystemLanguage, "") & vbNewLine _
                   & Format(Bestellung.NettoPreis + Bestellung.MwStPreis + Bestellung.Versandkosten - Bestellung.Rabatt, "###,##0.00") & " €" & vbNewLine _
                   & Format(Now(), "dd.MM.yyyy, HH:mm.ss") & vbNewLine _
                   & "Bestellassistent 3.0"

        ' A False result from SendMail is the only failure signal checked. On success the wizard
        ' switches to Panel4, relabels cmd_Cancel with LangTxt(402) and hides the navigation
        ' buttons. Button7 and ControlBox stay as they were set at the start of the click, so the
        ' send cannot be triggered again from this page.
        If GBInet.SendMail(Bestellung.Email, WC(16), WC(16), WC(17), Betreff, TextBody, "", "", False, Pfad, "mailserver.example", 25, Bestellung.Vorname & " " & Bestellung.Name, 15, False) = False Then
            GBFunc.GBmsg(LangTxt(426), LangTxt(427), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
            GB_Runder_Progresswait1.Visible = False
            GB_Runder_Progresswait1.isRunning = False
            cmd_Cancel.Enabled = True
            cmd_Zuruck.Enabled = True
            cmd_Weiter.Enabled = False
            RichTextBox1.Enabled = True
            Button7.Enabled = True
            cmd_Print.Enabled = True
            Me.ControlBox = True
            Me.Cursor = Cursors.Default
            PictureBox3.Visible = False
            Label60.Text = ""
            Exit Sub
        Else
            GB_Runder_Progresswait1.Visible = False
            GB_Runder_Progresswait1.isRunning = False
            PictureBox4.Visible = True
            Panel3.Visible = False
            Panel4.Visible = True
            cmd_Cancel.Enabled = True
            cmd_Cancel.Text = LangTxt(402)
            cmd_Weiter.Visible = False
            cmd_Zuruck.Visible = False
            Me.Cursor = Cursors.Default
            Label60.Text = LangTxt(428)
        End If
    End Sub

    ''' <summary>
    ''' Article data, with price stored as Single and two flags for online delivery and invoice
    ''' payment.
    ''' </summary>
    Private Structure Artikl
        Friend ArtikelNummer As String
        Friend Bezeichnung As String
        Friend Preis As Single
        Friend Beschreibungstext As String
        Friend Icon As Integer
        Friend OnlineLieferung As Boolean
        Friend AufRechnung As Boolean
    End Structure
    ''' <summary>
    ''' Order data filled in by the wizard. Button7_Click writes fields with these names out one by
    ''' one. Preis is not written there; the record carries NettoPreis, MwStPreis, Rabatt and
    ''' Versandkosten instead.
    ''' </summary>
    Private Structure Bestas
        Friend Artikelnummer As String
        Friend Bezeichnung As String
        Friend Preis As Single
        Friend NettoPreis As Single
        Friend MwStPreis As Single

        Friend Anrede As String
        Friend Firma As String
        Friend Abteilung As String
        Friend Bestellkennzeichen As String
        Friend UstIDNr As String
        Friend Vorname As String
        Friend Name As String
        Friend Strasse As String
        Friend Hausnummer As String
        Friend PLZ As String
        Friend Ort As String
        Friend Land As String
        Friend Telefon As String
        Friend Email As String

        ''' <summary>
        ''' Zahlungsart decides which payment fields the record uses: the LS fields for "LS", the CC
        ''' fields for "CC", and neither for other codes.
        ''' </summary>
        Friend Zahlungsart As String
        Friend LSKontonummer As String
        Friend LSBankleitzahl As String
        Friend LSBankname As String
        Friend LSKontoinhaber As String
        Friend CCNummer As String
        Friend CCGueltig_bis As String
        Friend CCPruefziffer As String
        Friend CCName_auf_Karte As String
        Friend Versandkosten As Single
        Friend Rabatt As Single

    End Structure
End Class
