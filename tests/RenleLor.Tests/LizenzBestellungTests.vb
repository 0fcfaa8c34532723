Imports System.Reflection

''' <summary>
''' The licence dialog, the order wizard, the crash report and the update search, against the server stand-ins that
''' check.sh starts (their data in RENLELOR_TEST_SERVERDATA).
''' </summary>
Public Class LizenzBestellungTests

    Private ReadOnly Serverdaten As String = Environment.GetEnvironmentVariable("RENLELOR_TEST_SERVERDATA")

    Public Sub New()
        Starten()
    End Sub

    ''' <summary>
    ''' Runs Aktion; meanwhile a timer hands each newly opened window to Antwort (default: the texts of a message
    ''' box are kept and its default button is pressed). Returns the kept texts.
    ''' </summary>
    Private Function Beantworten(ByVal Aktion As Action, Optional ByVal Antwort As Action(Of Form) = Nothing) As String
        Dim Texte As String = ""
        If Antwort Is Nothing Then Antwort = Sub(F)
                                                 For Each L As Label In F.Controls(0).Controls.OfType(Of Label)
                                                     Texte &= L.Text & vbLf
                                                 Next
                                                 F.AcceptButton.PerformClick()
                                             End Sub
        Dim Vorher As Form() = Application.OpenForms.Cast(Of Form).ToArray
        Using Uhr As New Timer With {.Interval = 300}
            AddHandler Uhr.Tick, Sub()
                                     Uhr.Stop()
                                     For Each F As Form In Application.OpenForms.Cast(Of Form).Except(Vorher).ToArray
                                         Antwort(F)
                                     Next
                                     Uhr.Start()
                                 End Sub
            Uhr.Start()
            Aktion()
        End Using
        Return Texte
    End Function

    <Fact>
    Public Sub LizenzcodeWirdAbgewiesenOKBleibtAus()
        Using F As New frmLizenzAendern
            F.Show()
            F.TxtLizBox1.Text = "ABCDE-FGHIJ-KLMNO-PQRST-UVWXY"
            Assert.Equal("UVWXY", F.TxtLizBox5.Text)
            Assert.Equal(WC(1), F.Label15.Text)
            Assert.False(F.cmd_OKLiz.Enabled)
            Assert.False(F.Panel_Benutzerinfo.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BestellungMitFalscherKontonummerAbgewiesenRichtigeGesendet()
        Dim Adresse As String = "k" & Guid.NewGuid.ToString("N") & "@example.org"
        Using F As New GB_Bestellform
            F.Show()
            F.ListView1.Items(0).Selected = True
            F.Button2.PerformClick()
            F.Combo3.SelectedIndex = 0
            F.txt_Adresse_Vorname.Text = "Max"
            F.txt_Adresse_Name.Text = "Muster"
            F.txt_Adresse_Strasse.Text = "Hauptstraße"
            F.txt_Adresse_Hausnr.Text = "1"
            F.txt_Adresse_PLZ.Text = "10115"
            F.txt_Adresse_Ort.Text = "Berlin"
            F.txt_Adresse_Telefon.Text = "030 123"
            F.txt_Adresse_Email.Text = "kein-Mail"
            F.Combo4.SelectedIndex = F.Combo4.FindString(LangTxt(380))
            F.txt_BLZ.Text = "10000000"
            F.txt_Kto.Text = "1234567890"
            F.txt_Bankname.Text = "Bank"
            F.txt_Kontoinhaber.Text = "Max Muster"
            Assert.False(F.cmd_Weiter.Enabled)
            F.txt_Adresse_Email.Text = Adresse
            F.cmd_Weiter.PerformClick()

            ' The check digit of 1234567890 does not fit: the bank check refuses, nothing is sent.
            Assert.Contains(LangTxt(423), Beantworten(Sub() F.Button7.PerformClick()))
            F.txt_Kto.Text = "1234567897"
            F.cmd_Weiter.PerformClick()
            Beantworten(Sub() F.Button7.PerformClick())
            Assert.Equal(LangTxt(428), F.Label60.Text)
        End Using
        Assert.Single(Directory.GetFiles(Path.Combine(Serverdaten, "mail"), "*.eml").Where(Function(D) File.ReadAllText(D).Contains(Adresse)))
    End Sub

    <Fact>
    Public Sub AbsturzberichtKommtBeimDienstAn()
        ' A crash from the same place reported the same day gets no new report: earlier runs of this test are taken out.
        Dim Log As String = Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Reported.log"
        If File.Exists(Log) Then File.WriteAllLines(Log, File.ReadAllLines(Log).Where(Function(Z) Not Z.Contains(LCase(NameOf(LizenzBestellungTests)))))
        Dim Meldung As String = "Testabsturz " & Guid.NewGuid.ToString("N")
        Dim Fehler As Exception = Nothing
        Try
            Throw New InvalidOperationException(Meldung)
        Catch ex As Exception
            Fehler = ex
        End Try
        Dim Behandler As MethodInfo = GetType(RenleLor.My.MyApplication).GetMethod("MyApplication_UnhandledException", BindingFlags.Instance Or BindingFlags.NonPublic)
        Beantworten(Sub() Behandler.Invoke(RenleLor.My.MyProject.Application, {Nothing, New ApplicationServices.UnhandledExceptionEventArgs(True, Fehler)}),
                    Sub(F)
                        Dim Bericht As Fehlerbericht = TryCast(F, Fehlerbericht)
                        If Bericht Is Nothing Then
                            F.AcceptButton?.PerformClick()
                        ElseIf Bericht.cmd_Send.Enabled Then
                            Bericht.cmd_Send.PerformClick()
                        End If
                    End Sub)
        Assert.Single(Directory.GetFiles(Path.Combine(Serverdaten, "reports"), "report.txt", SearchOption.AllDirectories).Where(Function(D) File.ReadAllText(D).Contains(Meldung)))
    End Sub

    <Fact>
    Public Sub AbsturzberichtOhneVerbindungZumDienst()
        Const Dienst As String = "StartmitNET20_de_dordavia_updateservice_products"
        Dim Adresse As Object = RenleLor.My.MySettings.Default(Dienst)
        RenleLor.My.MySettings.Default(Dienst) = "http://127.0.0.1:9/updateservice/products.asmx"
        ' A crash not reported before, so the report is offered.
        OutFn = "Vermutliche Quelle: " & Guid.NewGuid.ToString("N") & vbCrLf & "Meldung: offline"
        Try
            Using F As New Fehlerbericht
                F.Show()
                Dim Ende As Date = Now.AddSeconds(20)
                Do While F.tmr_Load.Enabled And Now < Ende
                    Application.DoEvents()
                Loop
                ' Without an answer from the update service the report can still be sent.
                Assert.True(F.cmd_Send.Enabled)
            End Using
        Finally
            RenleLor.My.MySettings.Default(Dienst) = Adresse
        End Try
    End Sub

    <Theory>
    <InlineData("0.9.0.0", True)>
    <InlineData("1.0.0.0", False)>
    Public Sub UpdatesucheMeldetNeuereVersion(ByVal Version As String, ByVal Neuer As Boolean)
        Dim Eigene As String = Product.Version
        Product.Version = Version
        Try
            Dim Text As String = Beantworten(Sub() Ausloesen(Hauptfenster.btn_Updateservice, "Click"))
            Assert.Equal(Neuer, Text.Contains(DeEn("ist verfügbar: 1.0.0.0", "is available: 1.0.0.0")))
            Assert.Equal(Not Neuer, Text.Contains(DeEn("aktuelle Version", "latest version")))
        Finally
            Product.Version = Eigene
        End Try
    End Sub

End Class
