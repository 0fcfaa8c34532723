Namespace Global.GB_Helper

    ''' <summary>Mail, HTTP und Updateservice; die Adressen stehen in My.Settings.</summary>
    Public Module GBInet

        ''' <summary>
        ''' Sendet eine Mail über SMTP. Ist die Einstellung MailServer gesetzt, ersetzen MailServer und
        ''' MailPort den Server des Aufrufers.
        ''' </summary>
        Public Function SendMail(ByVal Absender As String, ByVal Empfaenger As String, ByVal Benutzer As String, ByVal Kennwort As String,
                                 ByVal Betreff As String, ByVal Inhalt As String, Optional ByVal CC As String = "", Optional ByVal BCC As String = "",
                                 Optional ByVal IstHtml As Boolean = False, Optional ByVal Anhang As String = "", Optional ByVal Server As String = "",
                                 Optional ByVal Port As Integer = 25, Optional ByVal AbsenderName As String = "", Optional ByVal TimeoutSek As Integer = 15,
                                 Optional ByVal SSL As Boolean = False) As Boolean
            Try
                If Global.RenleLor.My.Settings.MailServer <> "" Then
                    Server = Global.RenleLor.My.Settings.MailServer
                    Port = Global.RenleLor.My.Settings.MailPort
                End If
                ' Ein verborgener Empfänger (Platzhalter aus WC) ist das Postfach dieses Namens auf dem Server.
                If Not Check_Email_Adress(Empfaenger) Then Empfaenger = Empfaenger.Trim("<"c, ">"c) & "@" & Server
                Using Mail As New Net.Mail.MailMessage(New Net.Mail.MailAddress(Absender, AbsenderName), New Net.Mail.MailAddress(Empfaenger))
                    Mail.Subject = Betreff
                    Mail.Body = Inhalt
                    Mail.IsBodyHtml = IstHtml
                    If CC <> "" Then Mail.CC.Add(CC)
                    If BCC <> "" Then Mail.Bcc.Add(BCC)
                    If Anhang <> "" Then Mail.Attachments.Add(New Net.Mail.Attachment(Anhang))
                    Using Smtp As New Net.Mail.SmtpClient(Server, Port)
                        Smtp.EnableSsl = SSL
                        Smtp.Timeout = TimeoutSek * 1000
                        If Benutzer <> "" Then Smtp.Credentials = New Net.NetworkCredential(Benutzer, Kennwort)
                        Smtp.Send(Mail)
                    End Using
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>Lädt den Text der Adresse, "" bei Fehler oder nach TimeoutMs.</summary>
        Public Function HttpDownloadString(ByVal Url As String, Optional ByVal Benutzer As String = "", Optional ByVal Kennwort As String = "",
                                           Optional ByVal Option4 As Boolean = False, Optional ByVal TimeoutMs As Integer = 30000) As String
            Try
                Dim Anfrage As Net.WebRequest = Net.WebRequest.Create(Url)
                Anfrage.Timeout = TimeoutMs
                If Benutzer <> "" Then Anfrage.Credentials = New Net.NetworkCredential(Benutzer, Kennwort)
                Using Antwort As Net.WebResponse = Anfrage.GetResponse, Leser As New IO.StreamReader(Antwort.GetResponseStream)
                    Return Leser.ReadToEnd
                End Using
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Die Internetdienste des Programms sind erreichbar: kurzer Verbindungsversuch zum Server
        ''' des Updateservices (höchstens 3 s).
        ''' </summary>
        Public Function isInternetConnected(Optional ByVal TimeoutMs As Integer = 10000) As Boolean
            Try
                Dim Ziel As New Uri(Global.RenleLor.My.Settings.StartmitNET20_de_dordavia_updateservice_products)
                Using Tcp As New Net.Sockets.TcpClient
                    Return Tcp.ConnectAsync(Ziel.Host, Ziel.Port).Wait(Math.Min(TimeoutMs, 3000)) AndAlso Tcp.Connected
                End Using
            Catch
                Return False
            End Try
        End Function

        ''' <summary>Adresse zur Link-Nummer: Einstellung LinkBasisUrl + Nummer.</summary>
        Public Function LinkDurchLinkID(ByVal LinkID As Object) As String
            Return Global.RenleLor.My.Settings.LinkBasisUrl & CStr(LinkID)
        End Function

        ''' <summary>
        ''' Fragt den Updateservice nach der eigenen Version. Eine neuere Version wird immer gemeldet,
        ''' "aktuell" und Fehler nur bei Interaktiv.
        ''' </summary>
        Public Sub LiveUpdate(ByVal Interaktiv As Boolean)
            Dim Antwort() As String
            Try
                Using Dienst As New Global.RenleLor.de.dordavia.updateservice.products
                    Dienst.Timeout = 10000
                    Antwort = Split(Dienst.getProductInfo(Product.GUID, Product.Version), "|")
                End Using
            Catch ex As Exception
                If Interaktiv Then GBFunc.GBmsg(DeEn("Der Updateservice ist nicht erreichbar.", "The update service cannot be reached.") & vbCrLf & ex.Message,
                                                "LiveUpdate", GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly)
                Exit Sub
            End Try
            ' Wie in Fehlerbericht: 18 Felder, ein nicht leeres Feld 5 heißt neuere Version.
            If UBound(Antwort) = 17 AndAlso Trim(Antwort(5)) <> "" Then
                GBFunc.GBmsg(DeEn("Eine neuere Version von ", "A newer version of ") & Product.Name & DeEn(" ist verfügbar: ", " is available: ") & Antwort(5),
                             "LiveUpdate", GB_Functions.MsgboxImage.Softwarepaket, GB_Functions.GBMSGButton.OkOnly)
            ElseIf Interaktiv Then
                GBFunc.GBmsg(DeEn("Sie verwenden die aktuelle Version ", "You are using the latest version ") & Product.Version & ".",
                             "LiveUpdate", GB_Functions.MsgboxImage.Information, GB_Functions.GBMSGButton.OkOnly)
            End If
        End Sub

        Public Function Check_Email_Adress(ByVal Adresse As String) As Boolean
            Return Text.RegularExpressions.Regex.IsMatch(If(Adresse, ""), "^[^@\s]+@[^@\s]+\.[^@\s]+$")
        End Function

    End Module

End Namespace
