' Lets the user enter a 25-character license code spread over five five-character boxes, checks it
' with GBFunc.LizCodeGueltig once the boxes together hold exactly 25 characters, and shows the
' name fields and the edition and network panels only for a valid code. Each box's TextChanged
' handler does one of three things: it moves on after five characters, spreads a pasted 25- or
' 29-character code across all boxes, or hides the result controls. On OK the code and names go
' into ProductSetting. A line-based license block is then encrypted with a password built from
' Product.GUID and written to a licence file and three registry values. Closing sets shared flags
' declared outside this class.
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.IO.Compression
Imports System.Windows.Forms

Public Class frmLizenzAendern

#Region "Lingua"

    ''' <summary>
    ''' Fills the labels, watermarks, buttons and caption from the language table by index.
    ''' </summary>
    Private Sub SetLangTexte()
        Label10.Text = GB_Helper.LangTxt(11)        'Lizenzcode
        Label19.Text = GB_Helper.LangTxt(12)        'Geben Sie... oder finden Sie Ihn...
        Label18.Text = GB_Helper.LangTxt(13)        'title - Geben Sie Ihren Namen und optional Ihren Firmennamen an:
        Label16.Text = GB_Helper.LangTxt(14)        'Name
        Label17.Text = GB_Helper.LangTxt(15)        'Firma:
        txtRegName.WatermarkText = GB_Helper.LangTxt(1361)      'Ihr Name...
        txtRegCompany.WatermarkText = GB_Helper.LangTxt(1362)   'Ihr Firmenname...

        btn_Abbrechen.Text = GB_Helper.LangTxt(2)
        cmd_OKLiz.Text = GB_Helper.LangTxt(1)

        With RichTextBox1
            ' Each later assignment rereads .Rtf, so the placeholder replacements work on the
            ' already loaded RTF; %Jahr% becomes the current year as four digits.
            .Rtf = GB_Helper.LangTxt(546)
            .Rtf = Replace(.Rtf, "%Produktname%", Product.Name)
            .Rtf = Replace(.Rtf, "%Jahr%", Format(Now, "yyyy"))
        End With


        Me.Text = GB_Helper.LangTxt(1363)
    End Sub

#End Region

#Region "Form loading"

    ''' <summary>
    ''' SetLangTexte runs last, after the name fields have been filled from Product.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()

        ' Rescales only when FontHeight is outside 14 to 16; a height of 13 or 17 triggers it, 15
        ' does not.
        If (Me.FontHeight < 14 Or Me.FontHeight > 16) Then GBFunc.SchriftGroesseAnpassen(Me)

        Me.BackColor = Color.WhiteSmoke

        ' The status label starts empty, and CheckEntrCode fills it once a full code is present.
        Label15.Text = ""
        ' Prefilled from the current registration, so the existing owner and company carry over
        ' unless the user edits them.
        txtRegName.Text = Product.RegOwner
        txtRegCompany.Text = Product.RegCompany

        SetLangTexte()

    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.Close()
    End Sub

#End Region

#Region "Code Textboxen"

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole group instead of appending to it.
    ''' </summary>
    Private Sub TxtLizBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox1.GotFocus
        TxtLizBox1.SelectAll()
    End Sub

    Private Sub TxtLizBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox2.GotFocus
        TxtLizBox2.SelectAll()
    End Sub
    Private Sub TxtLizBox3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox3.GotFocus
        TxtLizBox3.SelectAll()
    End Sub
    Private Sub TxtLizBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox4.GotFocus
        TxtLizBox4.SelectAll()
    End Sub
    Private Sub TxtLizBox5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox5.GotFocus
        TxtLizBox5.SelectAll()
    End Sub

    ''' <summary>
    ''' Leaving the first box keeps only its first five characters.
    ''' </summary>
    Private Sub TxtLizBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLizBox1.LostFocus
        If Len(TxtLizBox1.Text) > 4 Then
            TxtLizBox1.Text = Strings.Left(TxtLizBox1.Text, 5)
        End If
    End Sub

    ''' <summary>
    ''' Validation runs only when the five boxes together hold exactly 25 characters, so 5+5+5+5+4
    ''' hides everything without calling LizCodeGueltig. A valid code gets green text, a check
    ''' image, the name panel, the RTF and the edition and network panels, and OK is enabled. An
    ''' invalid code gets bold red text, a cross image and the system hand sound, and OK is
    ''' disabled.
    ''' </summary>
    Private Sub CheckEntrCode()
        If Len(TxtLizBox1.Text & TxtLizBox2.Text & TxtLizBox3.Text & TxtLizBox4.Text & TxtLizBox5.Text) = 25 Then
            With GBFunc
                ' The groups are joined without separators, in the same form that cmd_OKLiz_Click
                ' stores.
                If .LizCodeGueltig(TxtLizBox1.Text & TxtLizBox2.Text & TxtLizBox3.Text & TxtLizBox4.Text & TxtLizBox5.Text) Then
                    Label15.Visible = True
                    PictureBox1.Visible = True

                    Label15.Text = WC(0)
                    Label15.Font = New Font(Label15.Font, FontStyle.Regular)
                    Label15.ForeColor = Color.DarkGreen
                    PictureBox1.Image = My.Resources.Haken_Blau
                    Panel_Benutzerinfo.Visible = True
                    cmd_OKLiz.Enabled = True

                    ' When boxes 1 to 4 call this method, their handler then focuses the next box,
                    ' so the name box keeps focus only when box 5 completes the code.
                    txtRegName.Focus()

                    With RichTextBox1
                        .Rtf = GB_Helper.LangTxt(546)
                        .Rtf = Replace(.Rtf, "%Produktname%", Product.Name)
                        .Rtf = Replace(.Rtf, "%Jahr%", Format(Now, "yyyy"))
                    End With

                    'Edition
                    Panel_Liz_Edition.Visible = True

                    'Netzwerk
                    Panel_Liz_Netzwerk.Visible = True

                    ' The panels show ProductSetting.EditionTyp and NetworkLizenz as they stand
                    ' after LizCodeGueltig returns, not values parsed here.
                    ZeigeLizenzInfo()

                    RichTextBox1.Visible = True
                Else
                    'Edition
                    Panel_Liz_Edition.Visible = False

                    'Netzwerk
                    Panel_Liz_Netzwerk.Visible = False

                    Label15.Visible = True
                    PictureBox1.Visible = True

                    Label15.Text = WC(1)
                    Label15.Font = New Font(Label15.Font, FontStyle.Bold)
                    Label15.ForeColor = Color.Red
                    PictureBox1.Image = My.Resources.Kreuz_Rot_1
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
                    Panel_Benutzerinfo.Visible = False
                    RichTextBox1.Visible = False

                    cmd_OKLiz.Enabled = False

                    ' Returns the user to the first group to retype the code.
                    TxtLizBox1.Focus()

                End If

                Label15.Visible = True
                PictureBox1.Visible = True

            End With
        Else
            'Edition
            Panel_Liz_Edition.Visible = False

            'Netzwerk
            Panel_Liz_Netzwerk.Visible = False

            ' Any total other than 25 characters hides all result controls and keeps OK disabled.
            Label15.Visible = False
            PictureBox1.Visible = False
            Panel_Benutzerinfo.Visible = False
            RichTextBox1.Visible = False
            cmd_OKLiz.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any edition value not listed leaves EdiTxt empty, so the panel shows blank text.
    ''' </summary>
    Private Sub ZeigeLizenzInfo()
        Dim EdiTxt As String = ""

        Select Case ProductSetting.EditionTyp
            Case EdiTp.Lite
                EdiTxt = "Lite Edition"
            Case EdiTp.Standard
                EdiTxt = "Standard Edition"
            Case EdiTp.Professional
                EdiTxt = "Professional Edition"
            Case EdiTp.Enterprise
                EdiTxt = "Enterprise Edition"
            Case EdiTp.Ultimate
                EdiTxt = "Ultimate Edition"
        End Select

        Panel_Liz_Edition.Text = EdiTxt

        Select Case ProductSetting.NetworkLizenz
            ' Both 0 and Int32.MaxValue count as the free license.
            Case 0, Int32.MaxValue
                Panel_Liz_Netzwerk.Text = GB_Helper.LangTxt(1364)       'Freie Lizenz
            Case 1
                Panel_Liz_Netzwerk.Text = GB_Helper.LangTxt(1365)       'Einzel Lizenz
            Case Else
                ' An empty format string gives the plain number, so a value of 5 yields
                ' LangTxt(1366) & " 5 " & LangTxt(1367).
                Panel_Liz_Netzwerk.Text = GB_Helper.LangTxt(1366) & " " & Format(ProductSetting.NetworkLizenz, "") & " " & GB_Helper.LangTxt(1367)
        End Select

    End Sub

    ''' <summary>
    ''' The edition and network panels are hidden on every change, so stale info never stays visible
    ''' while editing; CheckEntrCode shows them again for a valid code. The same pattern repeats for
    ''' boxes 2 to 5.
    ''' </summary>
    Private Sub TxtLizBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLizBox1.TextChanged
        'Edition
        Panel_Liz_Edition.Visible = False

        'Netzwerk
        Panel_Liz_Netzwerk.Visible = False

        Dim CleanTxt As String

        ' Five characters means the group is complete. Lengths 25 and 29 are a whole code pasted
        ' without or with its four dashes. Any other length is treated as incomplete.
        Select Case Len(TxtLizBox1.Text)
            Case 5
                CheckEntrCode()
                TxtLizBox2.Focus()
            Case 25, 29
                ' A pasted "abcde-fghij-klmno-pqrst-uvwxy" has 29 characters and becomes
                ' "ABCDEFGHIJKLMNOPQRSTUVWXY", which is cut into five groups of five. If fewer
                ' than 25 characters remain after removing dashes, the later Mid calls return
                ' short or empty groups.
                CleanTxt = UCase(Replace(TxtLizBox1.Text, "-", ""))
                ' Each assignment fires that box's TextChanged with five characters, which runs
                ' CheckEntrCode and moves focus; the full 25 characters are present only after box
                ' 5 is set.
                TxtLizBox1.Text = Mid(CleanTxt, 1, 5)
                TxtLizBox2.Text = Mid(CleanTxt, 6, 5)
                TxtLizBox3.Text = Mid(CleanTxt, 11, 5)
                TxtLizBox4.Text = Mid(CleanTxt, 16, 5)
                TxtLizBox5.Text = Mid(CleanTxt, 21, 5)
            Case Else
                ' A seven-character entry such as "ABCDEFG" becomes "ABCDE", which re-enters this
                ' handler through Case 5.
                If Len(TxtLizBox1.Text) > 4 Then
                    TxtLizBox1.Text = Strings.Left(TxtLizBox1.Text, 5)
                End If
                Label15.Visible = False
                PictureBox1.Visible = False
                Panel_Benutzerinfo.Visible = False
                RichTextBox1.Visible = False
                cmd_OKLiz.Enabled = False

        End Select

    End Sub
    ''' <summary>
    ''' Same handling as box 1; a completed group moves focus to box 3.
    ''' </summary>
    Private Sub TxtLizBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLizBox2.TextChanged
        'Edition
        Panel_Liz_Edition.Visible = False

        'Netzwerk
        Panel_Liz_Netzwerk.Visible = False

        Dim CleanTxt As String

        Select Case Len(TxtLizBox2.Text)
            Case 5
                CheckEntrCode()
                TxtLizBox3.Focus()
            Case 25, 29
                CleanTxt = UCase(Replace(TxtLizBox2.Text, "-", ""))
                TxtLizBox1.Text = Mid(CleanTxt, 1, 5)
                TxtLizBox2.Text = Mid(CleanTxt, 6, 5)
                TxtLizBox3.Text = Mid(CleanTxt, 11, 5)
                TxtLizBox4.Text = Mid(CleanTxt, 16, 5)
                TxtLizBox5.Text = Mid(CleanTxt, 21, 5)
            Case Else
                If Len(TxtLizBox2.Text) > 4 Then
                    TxtLizBox2.Text = Strings.Left(TxtLizBox2.Text, 5)
                End If
                Label15.Visible = False
                PictureBox1.Visible = False
                Panel_Benutzerinfo.Visible = False
                RichTextBox1.Visible = False
                cmd_OKLiz.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Same handling as box 1; a completed group moves focus to box 4.
    ''' </summary>
    Private Sub TxtLizBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLizBox3.TextChanged
        'Edition
        Panel_Liz_Edition.Visible = False

        'Netzwerk
        Panel_Liz_Netzwerk.Visible = False

        Dim CleanTxt As String

        Select Case Len(TxtLizBox3.Text)
            Case 5
                CheckEntrCode()
                TxtLizBox4.Focus()
            Case 25, 29
                CleanTxt = UCase(Replace(TxtLizBox3.Text, "-", ""))
                TxtLizBox1.Text = Mid(CleanTxt, 1, 5)
                TxtLizBox2.Text = Mid(CleanTxt, 6, 5)
                TxtLizBox3.Text = Mid(CleanTxt, 11, 5)
                TxtLizBox4.Text = Mid(CleanTxt, 16, 5)
                TxtLizBox5.Text = Mid(CleanTxt, 21, 5)
            Case Else
                If Len(TxtLizBox3.Text) > 4 Then
                    TxtLizBox3.Text = Strings.Left(TxtLizBox3.Text, 5)
                End If
                Label15.Visible = False
                PictureBox1.Visible = False
                Panel_Benutzerinfo.Visible = False
                RichTextBox1.Visible = False
                cmd_OKLiz.Enabled = False

        End Select
    End Sub
    ''' <summary>
    ''' Same handling as box 1; a completed group moves focus to box 5.
    ''' </summary>
    Private Sub TxtLizBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLizBox4.TextChanged
        'Edition
        Panel_Liz_Edition.Visible = False

        'Netzwerk
        Panel_Liz_Netzwerk.Visible = False

        Dim CleanTxt As String

        Select Case Len(TxtLizBox4.Text)
            Case 5
                CheckEntrCode()
                TxtLizBox5.Focus()
            Case 25, 29
                CleanTxt = UCase(Replace(TxtLizBox4.Text, "-", ""))
                TxtLizBox1.Text = Mid(CleanTxt, 1, 5)
                TxtLizBox2.Text = Mid(CleanTxt, 6, 5)
                TxtLizBox3.Text = Mid(CleanTxt, 11, 5)
                TxtLizBox4.Text = Mid(CleanTxt, 16, 5)
                TxtLizBox5.Text = Mid(CleanTxt, 21, 5)
            Case Else
                If Len(TxtLizBox4.Text) > 4 Then
                    TxtLizBox4.Text = Strings.Left(TxtLizBox4.Text, 5)
                End If
                Label15.Visible = False
                PictureBox1.Visible = False
                Panel_Benutzerinfo.Visible = False
                RichTextBox1.Visible = False
                cmd_OKLiz.Enabled = False

        End Select
    End Sub
    ''' <summary>
    ''' Last group, so Case 5 only validates and focus stays wherever CheckEntrCode put it.
    ''' </summary>
    Private Sub TxtLizBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLizBox5.TextChanged
        'Edition
        Panel_Liz_Edition.Visible = False

        'Netzwerk
        Panel_Liz_Netzwerk.Visible = False

        Dim CleanTxt As String

        Select Case Len(TxtLizBox5.Text)
            Case 5
                CheckEntrCode()
            Case 25, 29
                CleanTxt = UCase(Replace(TxtLizBox5.Text, "-", ""))
                TxtLizBox1.Text = Mid(CleanTxt, 1, 5)
                TxtLizBox2.Text = Mid(CleanTxt, 6, 5)
                TxtLizBox3.Text = Mid(CleanTxt, 11, 5)
                TxtLizBox4.Text = Mid(CleanTxt, 16, 5)
                TxtLizBox5.Text = Mid(CleanTxt, 21, 5)
            Case Else
                If Len(TxtLizBox5.Text) > 4 Then
                    TxtLizBox5.Text = Strings.Left(TxtLizBox5.Text, 5)
                End If
                Label15.Visible = False
                PictureBox1.Visible = False
                Panel_Benutzerinfo.Visible = False
                RichTextBox1.Visible = False
                cmd_OKLiz.Enabled = False

        End Select
    End Sub

#End Region

#Region "Neue Lizenz erstellen"

    ''' <summary>
    ''' Revalidates the joined code before saving, because the boxes may have changed since OK was
    ''' enabled.
    ''' </summary>
    Private Sub cmd_OKLiz_Click(sender As Object, e As EventArgs) Handles cmd_OKLiz.Click
        Dim GUID As String

        With GBFunc
            If .LizCodeGueltig(TxtLizBox1.Text & TxtLizBox2.Text & TxtLizBox3.Text & TxtLizBox4.Text & TxtLizBox5.Text) Then

                ' Disables the form content and pumps messages so the disabled state paints before
                ' the slower file and registry work.
                PanelFull.Enabled = False
                My.Application.DoEvents()

                ShowOrderWiz = False

                ' Stored without dashes, as the five groups joined directly.
                ProductSetting.LizCode = TxtLizBox1.Text & TxtLizBox2.Text & TxtLizBox3.Text & TxtLizBox4.Text & TxtLizBox5.Text
                ProductSetting.RegUser = txtRegName.Text
                ProductSetting.RegCompany = txtRegCompany.Text

                Dim GUIDTeil() As String
                Dim MiniGUID As String

                GUID = UCase(Product.GUID)

                ' Split must return at least five parts, or GUIDTeil(4) throws. Characters 2 and 3
                ' of each part are taken, so a part "ABCD" adds "BC", and five parts give a
                ' ten-character name.
                GUIDTeil = Split(GUID, "-")
                MiniGUID = Mid(GUIDTeil(0), 2, 2) & Mid(GUIDTeil(1), 2, 2) & Mid(GUIDTeil(2), 2, 2) & Mid(GUIDTeil(3), 2, 2) & Mid(GUIDTeil(4), 2, 2)

                Dim Pop As String
                'MiniGUID ist hier Dateiname
                GUID = UCase(Product.GUID)
                ' Removes dashes and braces and then reverses the string. The password is the 16
                ' characters starting at position 3 of the reversed text, followed by WC(2).
                GUID = Replace(GUID, "-", "")
                GUID = Replace(GUID, "{", "")
                GUID = Replace(GUID, "}", "")
                GUID = UCase(GUID)
                GUID = StrReverse(GUID)
                Pop = Mid(GUID, 3, 16) & WC(2)    'Passwort

                Dim LizCode As String
                Dim Licence As String

                ' The block starts and ends with a "---" line. Between them are twelve fields in
                ' fixed order, one per CRLF-terminated line, and this order is the layout of the
                ' text after decryption.
                LizCode = "---" & vbCrLf
                LizCode = LizCode & ProductSetting.CreationDate & vbCrLf
                LizCode = LizCode & UCase(Product.GUID) & vbCrLf
                LizCode = LizCode & ProductSetting.LizCode & vbCrLf
                LizCode = LizCode & ProductSetting.RegUser & vbCrLf
                LizCode = LizCode & ProductSetting.RegCompany & vbCrLf
                LizCode = LizCode & Format(ProductSetting.MaxUseDays, "") & vbCrLf
                LizCode = LizCode & Format(ProductSetting.MaxCalendarDays, "") & vbCrLf
                LizCode = LizCode & Format(ProductSetting.ExipreDate, "") & vbCrLf
                LizCode = LizCode & Format(ProductSetting.MaxStartupCounts, "") & vbCrLf
                LizCode = LizCode & ProductSetting.UseDaysList & vbCrLf
                ' Startup count and summed use days are written in hex, so 26 becomes "1A".
                LizCode = LizCode & Hex(ProductSetting.CurrentStartups) & vbCrLf
                LizCode = LizCode & Format(Hex(ProductSetting.SummeUseDays), "") & vbCrLf
                LizCode = LizCode & "---"

                ' The whole block is encrypted with the password built above.
                Licence = GBFF.EncryptString128Bit(LizCode, Pop, False)

                ' The file name is the licences folder, plus MiniGUID, plus WC(9).
                GBFF.CreateFile(Folders.GBLicencesPfad & MiniGUID & WC(9), Licence, False)

                ' The same ciphertext is written as value WC(3) under RegKey in HKLM, and as a
                ' value named MiniGUID under WC(4) in both HKLM and HKCU.
                GBReg.WriteString(HKey.HKLM, RegKey, WC(3), Licence)
                GBReg.WriteString(HKey.HKLM, WC(4), MiniGUID, Licence)
                GBReg.WriteString(HKey.HKCU, WC(4), MiniGUID, Licence)

                ' SaveLicDB is set only when ChkSWFull returns True.
                If GBFunc.ChkSWFull = True Then SaveLicDB = True

                Dim SperrMeldung1 As Microsoft.VisualBasic.MsgBoxResult
                ' Shows an information message with only an OK button after saving.
                SperrMeldung1 = GBFunc.GBmsg(GB_Helper.LangTxt(1368), GB_Helper.LangTxt(1369), GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)

                ' Set only on the success path.
                RestartNormal = True

            Else
                ' A rejected code only disables OK here; execution still reaches the close below.
                cmd_OKLiz.Enabled = False

            End If
        End With

        ' Both paths reach these lines, so UserOKClicked is set and the form closes even when the
        ' code was rejected.
        ZeigeSperrHinweis = False
        UserOKClicked = True
        Me.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Opens the help topic "Lizenzcode_Aendern".
    ''' </summary>
    Private Sub ButtonX8_Click(sender As Object, e As EventArgs) Handles ButtonX8.Click
        WP.HilfeOeffnen("Lizenzcode_Aendern")

    End Sub

  
End Class
