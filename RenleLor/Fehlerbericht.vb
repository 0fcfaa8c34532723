' Shows an error report held in OutFn and lets the user send it, skip it or start an update check.
' On load, localized texts are filled in and a one-shot timer compares the report's source against
' the per-product Reported.log and queries the product service, which may replace the send panel
' with a notice. Sending appends a dated source line to Reported.log, writes the report, system
' info and action log to ErFn, zips it with the optional screenshot in ScreenS, and passes it to
' an asynchronous service call while waiting on ReportSendedCompleted. Temporary files are removed
' after sending, and ScreenS when the form closes.
Imports System.IO
Imports Xceed.FileSystem
Imports Xceed.Zip

Public Class Fehlerbericht


    ''' <summary>
    ''' Deletes the screenshot named in ScreenS and clears ScreenS, so a later report does not
    ''' attach a stale path; delete and Dispose failures are ignored.
    ''' </summary>
    Private Sub Fehlerbericht_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ScreenS <> "" Then
            If File.Exists(ScreenS) Then
                Try
                    File.Delete(ScreenS)
                Catch ex As Exception

                End Try
            End If
        End If
        ScreenS = ""


        Try
            Me.Dispose()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Fehlerbericht_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fonts are rescaled only when FontHeight falls outside 14 to 16.
        If FontHeight < 14 Or FontHeight > 16 Then
            GBFunc.SchriftGroesseAnpassen(Me)
        End If

        SetLangTexte()

        BackColor = Color.WhiteSmoke

        Label1.BackColor = Panel1.BackColor
        Label2.BackColor = Panel1.BackColor

        Me.CenterToScreen()

        Label1.Text = Product.Name & " " & LangTxt(434)
        Label2.Text = LangTxt(435) & " " & Product.Name & " " & LangTxt(436)
        Label3.Text = LangTxt(437) & " " & Product.Name & " " & LangTxt(438)
        Label4.Text = LangTxt(439)


        Label5.Text = LangTxt(1475)
        Label6.Text = LangTxt(1476)
        LabelX3.Text = LangTxt(1477)


        txt_Name.WatermarkText = LangTxt(1478)
        txt_Email.WatermarkText = LangTxt(1479)
        txt_Kommentar.WatermarkText = LangTxt(1480)


        ' The text in Text1 at send time, not OutFn itself, is what gets written into ErFn.
        Text1.Text = OutFn
        Text1.SelectionStart = 0
        Text1.SelectionLength = 0

        ToolStripProgressBar1.Visible = False

        ' The timer defers the Reported.log lookup and the web query until after loading finishes.
        tmr_Load.Enabled = True
    End Sub


    Private Sub SetLangTexte()
        With Me
            .Text = LangTxt(430)

            .ToolStripStatusLabel1.Text = LangTxt(431)

            .cmd_NotSend.Text = LangTxt(432)
            .cmd_Send.Text = LangTxt(433)
        End With
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        GBFF.ShellwithAssociated("http://www.dordavia.de/1031/dataprotection.htm")
    End Sub

    Private Sub cmd_NotSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_NotSend.Click
        GBInet.LiveUpdate(False)
        Me.Close()
    End Sub

    Private Sub cmd_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Send.Click
        GBInet.LiveUpdate(False)




        Dim f As String = ""


        'Vermutliche Quelle:
        Dim st As String = ""
        Dim ix As Integer = 0

        ' f keeps the current log content so the new entry can be appended to it.
        f = GBFF.GetFileContent(Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log", True)

        ix = InStr(OutFn, "Vermutliche Quelle:")
        If ix > 0 Then
            st = Trim(Strings.Right(OutFn, Len(OutFn) - ix + 1))
            ix = InStr(st, "Meldung:")
            If ix > 0 Then
                st = Strings.Left(st, ix - 1)
            End If
        End If
        st = Replace(LCase(st), vbCrLf, " ")

        ' fVorher holds the log as it was before the append, so each failure path below can
        ' restore it and the report does not count as sent.
        Dim fVorher As String = f
        ' Entry format is the date serial padded to at least five digits, a pipe and the source,
        ' e.g. "12345|vermutliche quelle: a.b ", followed by a blank line. tmr_Load_Tick searches
        ' for this same string.
        f = f & Format(GBFunc.DateToSerial(Now.Date), "#00000") & "|" & st & vbCrLf & vbCrLf
        GBFF.CreateFile(Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log", f, False)

        ToolStripProgressBar1.MarqueeAnimationSpeed = 75
        ToolStripProgressBar1.RightToLeftLayout = True
        ToolStripProgressBar1.Visible = True
        ToolStripStatusLabel2.Text = LangTxt(440)
        ToolStripStatusLabel2.Visible = True
        ToolStripStatusLabel1.Visible = False
        Text1.Enabled = False
        btn_Updatecheck.Enabled = False
        cmd_NotSend.Enabled = False
        cmd_Send.Enabled = False
        txt_Email.Enabled = False
        txt_Kommentar.Enabled = False
        txt_Name.Enabled = False

        ' Lets the disabled controls and the progress bar repaint before the blocking work starts.
        My.Application.DoEvents()
        'Fehlerbericht anhängen
        Try
            ' If ErFn cannot be written, the log is rolled back and the form closes without
            ' sending.
            GBFF.CreateFile(ErFn, Text1.Text & vbCrLf & vbCrLf & GBFunc.GetErrorSystemInfo() & "Aktionen:" & vbCrLf & "------------------------" & vbCrLf & UserActionLogString, False)
        Catch ex As Exception
            GBFF.CreateFile(Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log", fVorher, False)
            Me.Close()
            Exit Sub

        End Try
        Try
            ' Removes an earlier zip so the archive is built from scratch.
            File.Delete(ErFn & ".zip")

        Catch ex As Exception

        End Try


        Dim DateiArray() As String
        ReDim DateiArray(-1)

        If ScreenS <> "" Then
            ReDim DateiArray(1)
            DateiArray(0) = ErFn
            DateiArray(1) = ScreenS
        Else
            ReDim DateiArray(0)
            DateiArray(0) = ErFn
        End If


        '    ZIP-Datei erstellen
        Xceed.Zip.Licenser.LicenseKey = "XCEED-ZIP-LICENSE-KEY"
        Dim _archive As ZipArchive

        _archive = New ZipArchive(New DiskFile(ErFn & ".zip"))

        Dim _disk_file As DiskFile
        Dim _zipped_file As ZippedFile

        Dim _disk_file_scr As DiskFile
        Dim _zipped_file_scr As ZippedFile

        With _archive

            .BeginUpdate()

            .AllowSpanning = False

            .DefaultCompressionLevel = Xceed.Compression.CompressionLevel.Highest
            .DefaultCompressionMethod = Xceed.Compression.CompressionMethod.Deflated64
            ' Encryption defaults are set before any file is copied, so every entry added below
            ' gets AES at 256-bit strength.
            .DefaultEncryptionMethod = Xceed.Zip.EncryptionMethod.WinZipAes
            .DefaultDecryptionPassword = "ZIP-PASSWORD"
            .DefaultEncryptionPassword = .DefaultDecryptionPassword
            .DefaultEncryptionMethod = Xceed.Zip.EncryptionMethod.WinZipAes
            .DefaultEncryptionStrength = 256


            If Not CType(_archive, FileSystemItem).Exists Then
                CType(_archive, FileSystemItem).Create()
            End If

            _disk_file = New DiskFile(DateiArray(0))
            _zipped_file = CType(_disk_file.CopyTo(_archive, True), ZippedFile)


            'Zweite Datei kopieren
            If UBound(DateiArray) = 1 Then
                _disk_file_scr = New DiskFile(DateiArray(1))
                _zipped_file_scr = CType(_disk_file_scr.CopyTo(_archive, True), ZippedFile)
            End If
            .EndUpdate()

        End With


        ' Senden..
        Try

            ' Sending needs an IP string of at least 7 characters, the length of the shortest
            ' dotted IPv4 form such as 1.1.1.1. Otherwise nothing is sent, yet the new log entry
            ' stays.
            WindowsInfo.InternetIP = GBService.getIP()
            If Len(WindowsInfo.InternetIP) >= 7 Then

                Dim Fn As String = GBFF.FilenameOnly(ErFn & ".zip", False)
                Dim Fb As Byte() = File.ReadAllBytes(ErFn & ".zip")


                Dim Name As String = txt_Name.Text
                ' A blank name or an email that fails validation is replaced with a fixed value
                ' for the service call.
                If Trim(Name) = "" Then Name = "Anonym von einem Kunden"
                Dim Email As String = txt_Email.Text
                If Not GBInet.Check_Email_Adress(Email) Then Email = "kundenservice@dordavia.de"

                ' OutFn gets a header with the raw form fields. Because OutFn is shared, the
                ' header stays in it after this call.
                OutFn = "//////////////////////////////////////////////////////////////////" & vbCrLf & "Fehlerbericht von:" & vbCrLf & "Name: " & txt_Name.Text & vbCrLf & "Email: " & txt_Email.Text & vbCrLf & "Kommentar: " & txt_Kommentar.Text & vbCrLf & vbCrLf & "//////////////////////////////////////////////////////////////////" & vbCrLf & vbCrLf & OutFn

                ' The flag is reset before the asynchronous call, and the loop below pumps
                ' messages until it becomes True.
                ReportSendedCompleted = False


                GBService.sendReportAsync(WindowsInfo.InternetIP, Product.GUID, Product.Version, "fehlerbericht", "Fehlerbericht " & Product.Name & " " & Product.Version, OutFn, Fn, Fb, Name, Email)


                While ReportSendedCompleted = False
                    My.Application.DoEvents()
                End While
            End If
        Catch ex As Exception
            ' Any failure while sending restores the earlier log.
            GBFF.CreateFile(Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log", fVorher, False)

        End Try

        'Temporäre Daten löschen..
        Try
            ' Temporary report and zip are removed whether or not sending succeeded.
            GBFF.DeleteFile(ErFn, False, False)
            GBFF.DeleteFile(ErFn & ".zip", False, False)
        Catch ex As Exception

        End Try

        Me.Close()

    End Sub

    Private Sub btn_Updatecheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Updatecheck.Click
        GBInet.LiveUpdate(True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once, because the timer disables itself.
    ''' </summary>
    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        Dim isUpdate As Boolean = False

        'search in reportlog a while ago gets back with a solution proposal
        Dim crashstring As String
        crashstring = GBFF.GetFileContent(Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log", True)

        'Important source information
        Dim st As String = ""
        Dim ix As Integer = 0

        ix = InStr(OutFn, "Vermutliche Quelle:")
        If ix > 0 Then
            st = Trim(Strings.Right(OutFn, Len(OutFn) - ix + 1))
            ix = InStr(st, "Meldung:")
            If ix > 0 Then
                st = Strings.Left(st, ix - 1)
            End If
        End If
        ' Built the same way as the entry cmd_Send_Click writes, so a match means this source was
        ' already reported on the same date, e.g. "12345|vermutliche quelle: a.b ".
        Dim crashedmessage As String = Format(GBFunc.DateToSerial(Now.Date), "#00000") & "|" & st
        crashedmessage = Replace(LCase(crashedmessage), vbCrLf, " ")

        Dim service As de.dordavia.updateservice.products
        Dim value() As String

        ' A known crash or MissingDisplayDriver swaps GroupPanel1 for the Panel2 notice; cmd_Send
        ' stays enabled in this branch.
        If InStr(LCase(crashstring), LCase(crashedmessage)) > 0 Or MissingDisplayDriver = True Then
            'we already have the fix !!!
            GroupPanel1.Visible = False
            Panel2.Visible = True
            Panel2.Location = GroupPanel1.Location
            Text1.BackColor = Color.PeachPuff
            If MissingDisplayDriver Then
                LabelX2.Text = LangTxt(1481)
            Else
                LabelX2.Text = LangTxt(1482)
            End If
            My.Application.DoEvents()
        Else
            ' The product info reply is split on "|". Only a reply with exactly 18 fields is
            ' checked, and a non-blank sixth field (index 5) means an update exists. Any exception
            ' counts as no update.
            service = New de.dordavia.updateservice.products
            Try
                With service
                    value = Split(.getProductInfo(Product.GUID, Product.Version), "|")
                    If UBound(value) = 17 Then
                        If Trim(value(5)) <> "" Then isUpdate = True
                    End If
                End With
            Catch ex As Exception
                isUpdate = False
            Finally
                service.Dispose()
            End Try
            service = Nothing


            ' When an update exists, sending is disabled, leaving only the update check or closing
            ' without sending.
            cmd_Send.Enabled = Not isUpdate

            If isUpdate Then
                GroupPanel1.Visible = False
                Panel2.Visible = True
                Panel2.Location = GroupPanel1.Location
                Text1.BackColor = Color.PeachPuff
                LabelX2.Text = LangTxt(1483)
                My.Application.DoEvents()


                ' WaitToComplete blocks the UI thread until the sound ends.
                My.Computer.Audio.Play(My.Resources.sound_boing, AudioPlayMode.WaitToComplete)

            End If

        End If


    End Sub
End Class
