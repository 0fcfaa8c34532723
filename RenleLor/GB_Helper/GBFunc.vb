Namespace Global.GB_Helper

    ''' <summary>
    ''' Meldungen, Umrechnungen, Systemabfragen. Eine Klasse mit Shared-Mitgliedern statt eines
    ''' Moduls, weil frmLizenzAendern "With GBFunc" schreibt (Instanz in WP_Module1).
    ''' </summary>
    Public NotInheritable Class GBFunc

        ''' <summary>
        ''' Meldungsfenster mit Bild, Schaltflächen und Standardschaltfläche (1 = erste). Bei
        ''' TimeoutSek &gt; 0 schließt es sich danach selbst mit der Standardantwort. Die Werte 6 bis 10
        ''' setzt kein Aufrufer.
        ''' </summary>
        Public Shared Function GBmsg(ByVal Meldung As String, ByVal Titel As String, ByVal Bild As MsgboxImage, ByVal Schalter As GBMSGButton,
                              Optional ByVal Standard As Integer = 1, Optional ByVal Option6 As Boolean = False, Optional ByVal Option7 As Boolean = False,
                              Optional ByVal Option8 As String = "", Optional ByVal Option9 As Boolean = False, Optional ByVal Option10 As String = "",
                              Optional ByVal TimeoutSek As Integer = 0, Optional ByVal ImVordergrund As Boolean = False) As MsgBoxResult
            Dim Antworten() As MsgBoxResult = {MsgBoxResult.Ok}
            If Schalter = GBMSGButton.YesNo Then Antworten = {MsgBoxResult.Yes, MsgBoxResult.No}
            If Schalter = GBMSGButton.OkCancel Then Antworten = {MsgBoxResult.Ok, MsgBoxResult.Cancel}
            Dim StdIndex As Integer = Math.Max(0, Math.Min(Standard - 1, UBound(Antworten)))

            Dim Ico As Icon = SystemIcons.Information
            Select Case Bild
                Case MsgboxImage.Critical : Ico = SystemIcons.Error
                Case MsgboxImage.Fragezeichen : Ico = SystemIcons.Question
                Case MsgboxImage.Softwarepaket : Ico = SystemIcons.Application
                Case MsgboxImage.ComputerGeschuetzt : Ico = SystemIcons.Shield
                Case MsgboxImage.Computereinstellung : Ico = SystemIcons.WinLogo
            End Select

            Using F As New Form, Tafel As New TableLayoutPanel, Leiste As New FlowLayoutPanel, Uhr As New Windows.Forms.Timer
                F.Text = Titel
                F.FormBorderStyle = FormBorderStyle.FixedDialog
                F.StartPosition = FormStartPosition.CenterScreen
                F.MinimizeBox = False : F.MaximizeBox = False : F.ShowInTaskbar = False
                F.ControlBox = Schalter <> GBMSGButton.YesNo
                F.TopMost = ImVordergrund
                F.AutoSize = True : F.AutoSizeMode = AutoSizeMode.GrowAndShrink
                F.Padding = New Padding(12)

                Tafel.AutoSize = True : Tafel.ColumnCount = 2
                Tafel.Controls.Add(New PictureBox With {.Image = Ico.ToBitmap, .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(0, 0, 12, 12)}, 0, 0)
                ' Meldungen tragen das Markup der Programm-Labels (<b>, <br/>); das Fenster zeigt sie als reinen Text.
                Tafel.Controls.Add(New Label With {.Text = Text.RegularExpressions.Regex.Replace(Replace(Meldung, "<br/>", vbCrLf), "<[^>]*>", ""), .AutoSize = True, .MaximumSize = New Size(480, 0), .Margin = New Padding(0, 6, 0, 12)}, 1, 0)
                Leiste.AutoSize = True : Leiste.Anchor = AnchorStyles.Right
                Tafel.Controls.Add(Leiste, 0, 1)
                Tafel.SetColumnSpan(Leiste, 2)
                F.Controls.Add(Tafel)

                Dim Knoepfe As New List(Of Button)
                For Each A As MsgBoxResult In Antworten
                    Dim B As New Button With {.Text = KnopfText(A), .DialogResult = CType(A, DialogResult), .AutoSize = True}
                    Knoepfe.Add(B)
                    Leiste.Controls.Add(B)
                Next
                F.AcceptButton = Knoepfe(StdIndex)
                F.CancelButton = Knoepfe(UBound(Antworten))
                F.ActiveControl = Knoepfe(StdIndex)

                Dim Rest As Integer = TimeoutSek
                If TimeoutSek > 0 Then
                    Knoepfe(StdIndex).Text = KnopfText(Antworten(StdIndex)) & " (" & Rest & ")"
                    Uhr.Interval = 1000
                    AddHandler Uhr.Tick,
                        Sub()
                            Rest -= 1
                            Knoepfe(StdIndex).Text = KnopfText(Antworten(StdIndex)) & " (" & Rest & ")"
                            If Rest <= 0 Then
                                Uhr.Stop()
                                F.DialogResult = CType(Antworten(StdIndex), DialogResult)
                            End If
                        End Sub
                    Uhr.Start()
                End If

                Dim Ergebnis As MsgBoxResult = CType(F.ShowDialog(), MsgBoxResult)
                ' Schließen über das Fensterkreuz gilt als letzte Schaltfläche.
                If Array.IndexOf(Antworten, Ergebnis) < 0 Then Ergebnis = Antworten(UBound(Antworten))
                Return Ergebnis
            End Using
        End Function

        Private Shared Function KnopfText(ByVal Antwort As MsgBoxResult) As String
            Select Case Antwort
                Case MsgBoxResult.Yes : Return DeEn("Ja", "Yes")
                Case MsgBoxResult.No : Return DeEn("Nein", "No")
                Case MsgBoxResult.Cancel : Return DeEn("Abbrechen", "Cancel")
                Case Else : Return "OK"
            End Select
        End Function

        ''' <summary>Skaliert alle Schriften des Fensters auf eine Schrifthöhe von 14.</summary>
        Public Shared Sub SchriftGroesseAnpassen(ByVal Fenster As Form)
            Dim Faktor As Single = 14.0F / Fenster.Font.Height
            Dim Alle As New List(Of Control) From {Fenster}
            Dim i As Integer = 0
            While i < Alle.Count
                Alle.AddRange(Alle(i).Controls.Cast(Of Control))
                i += 1
            End While
            Dim Schriften As List(Of Font) = Alle.Select(Function(C) C.Font).ToList
            For i = 0 To Alle.Count - 1
                Alle(i).Font = New Font(Schriften(i).FontFamily, Schriften(i).Size * Faktor, Schriften(i).Style)
            Next
        End Sub

        Public Shared Function AllowedChars(ByVal Text As String, ByVal Erlaubt As String) As String
            Return New String(If(Text, "").Where(Function(Z) Erlaubt.Contains(Z)).ToArray)
        End Function

        ''' <summary>Tageszahl des Datums (OLE-Datum, ganzzahlig).</summary>
        Public Shared Function DateToSerial(ByVal Datum As Date) As Integer
            Return CInt(Int(Datum.ToOADate))
        End Function

        ''' <summary>Sekunden seit Mitternacht einer Zeit "HH:mm:ss".</summary>
        Public Shared Function TimeToSerial(ByVal Zeit As String) As Double
            Try
                Return CDate(Zeit).TimeOfDay.TotalSeconds
            Catch
                Return 0
            End Try
        End Function

        Public Shared Function TimeToSerialNow() As Double
            Return Now.TimeOfDay.TotalSeconds
        End Function

        ''' <summary>245 ergibt "4:05", 3725 ergibt "62:05".</summary>
        Public Shared Function SekundenZuMinutenSekunden(ByVal Sekunden As Double) As String
            Dim Minuten As Double = Int(Sekunden / 60)
            Return Format(Minuten, "###,##0") & ":" & Format(Int(Sekunden - Minuten * 60), "00")
        End Function

        <Runtime.InteropServices.DllImport("libc")>
        Private Shared Function geteuid() As UInteger
        End Function

        ''' <summary>Administratorrechte (Linux: effektive Benutzerkennung 0).</summary>
        Public Shared Function WindowsAdministratorRights() As Boolean
            Try
                If IO.Path.DirectorySeparatorChar = "/"c Then Return geteuid() = 0
                Return New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent).IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
            Catch
                Return False
            End Try
        End Function

        ''' <summary>Prüfziffer nach Luhn.</summary>
        Public Shared Function IsValidCreditCardNumber(ByVal Nummer As String) As Boolean
            Dim Ziffern As String = AllowedChars(Nummer, "0123456789")
            If Ziffern.Length < 12 OrElse Ziffern.Length > 19 Then Return False
            Dim Summe As Integer = 0
            For i As Integer = 0 To Ziffern.Length - 1
                Dim Z As Integer = Val(Ziffern(Ziffern.Length - 1 - i))
                If i Mod 2 = 1 Then Z = If(Z * 2 > 9, Z * 2 - 9, Z * 2)
                Summe += Z
            Next
            Return Summe Mod 10 = 0
        End Function

        Public Shared Function GetErrorSystemInfo() As String
            Return "System:" & vbCrLf & "------------------------" & vbCrLf &
                "Produkt: " & Product.Name & " " & Product.Version & vbCrLf &
                "Betriebssystem: " & WindowsInfo.Windows_Version & " " & WindowsInfo.Windows_ServicePack & vbCrLf &
                "Laufzeit: " & Environment.Version.ToString & If(Type.GetType("Mono.Runtime") IsNot Nothing, " (Mono)", "") & vbCrLf &
                "Sprache: " & WindowsInfo.SystemLanguage & " / " & LangString & vbCrLf &
                "Prozessoren: " & Environment.ProcessorCount & vbCrLf &
                "RAM: " & Format(WindowsInfo.PhysicalRAM / 1024 / 1024, "0") & " MB" & vbCrLf & vbCrLf
        End Function

        Public Shared Sub SpeicherbedarfMinimieren()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Sub

        Public Shared Sub SystemspeicherOptimierung()
            GC.Collect()
        End Sub

        ''' <summary>Der Algorithmus der Lizenzcodes liegt nicht vor: kein Code ist gültig.</summary>
        Public Shared Function LizCodeGueltig(ByVal LizCode As String) As Boolean
            Return False
        End Function

        ''' <summary>Vollversion: nur mit gültigem Lizenzcode, also nie.</summary>
        Public Shared Function ChkSWFull() As Boolean
            Return False
        End Function

    End Class

End Namespace
