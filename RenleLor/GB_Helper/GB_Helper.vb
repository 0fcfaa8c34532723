Namespace Global.GB_Helper

    Public Enum HKey
        HKCU
        HKLM
        HKClassesRoot
    End Enum

    Public Enum ConSrv
        Access
        SQL
        SQL2005
        SQL2008
        OracleXE
        Oracle
        MSRemote
    End Enum

    Public Enum EdiTp
        Lite
        Standard
        Professional
        Enterprise
        Ultimate
    End Enum

    ''' <summary>Spaltentypen für GB_Datenbank.AddColumn.</summary>
    Public Enum FeldDatenType
        adAutowert
        adDateTime
        adDecimal
        adDouble
        adInteger
        adOLEObject
        adText5
        adText50
        adText60
        adText250
        adText1000
        adText4000
    End Enum

    Public Structure DrvIfo
        Public DriveType As IO.DriveType
    End Structure

    Public Structure AppConnStruct
        Public DBFilename, Username, Password, ConnServer As String
        Public ConnServerTyp As ConSrv
    End Structure

    Public Structure WinInfo
        Public InternetIP, Windows_Version, Windows_ServicePack, DirectX_Version, InternetExplorer_Version, Windows_MediaPlayer_Version, SystemLanguage As String
        Public PhysicalRAM As Double
    End Structure

    Public Structure ProduktInfo
        Public Name, Version, GUID, RegOwner, RegCompany As String
    End Structure

    Public Structure ProduktSetting
        Public EditionTyp As EdiTp
        Public NetworkLizenz As Integer
        Public LizCode, RegUser, RegCompany, CreationDate, UseDaysList As String
        Public MaxUseDays, MaxCalendarDays, ExipreDate, MaxStartupCounts, CurrentStartups, SummeUseDays As Integer
    End Structure

    ''' <summary>Ordner dieses Rechners, alle mit "\" am Ende.</summary>
    Public Structure OrdnerPfade
        Public TempFolder, ProgrammeOrdner, WindowsFolder, GBCommonPfad, GBLicencesPfad As String
        Public Current_User As BenutzerOrdner
        Public Local_Machine As RechnerOrdner
    End Structure
    Public Structure BenutzerOrdner
        Public Personal As String
    End Structure
    Public Structure RechnerOrdner
        Public CommonAppData As String
    End Structure

    Public Module Globals

        Public oConn As System.Data.OleDb.OleDbConnection
        Public oDBr As System.Data.OleDb.OleDbDataReader
        Public AppConnDefault As AppConnStruct
        ''' <summary>Datenbankfunktionen auf der Hauptverbindung oConn.</summary>
        Public ReadOnly GBDB As New Global.RenleLor.GB_Datenbank

        Public ReadOnly Arbeitspfad As String = MitBS(AppDomain.CurrentDomain.BaseDirectory)
        Public ReadOnly SessionTemp As String = SessionTempAnlegen()
        Public ReadOnly Folders As OrdnerPfade = OrdnerErmitteln()
        Public Product As New ProduktInfo With {.Name = "RenleLor", .Version = Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString,
            .GUID = "{4E08AF49-F31E-445E-B710-776418B93E37}", .RegOwner = Environment.UserName, .RegCompany = ""}
        Public ProductSetting As ProduktSetting = LizenzLaden()
        Public WindowsInfo As New WinInfo With {.InternetIP = "", .Windows_Version = Environment.OSVersion.VersionString,
            .Windows_ServicePack = Environment.OSVersion.ServicePack, .DirectX_Version = "", .InternetExplorer_Version = "",
            .Windows_MediaPlayer_Version = "", .SystemLanguage = Globalization.CultureInfo.InstalledUICulture.Name, .PhysicalRAM = RAMGesamt()}

        ''' <summary>Werte, die das Programm verborgen hält: hier nur Platzhalter.</summary>
        Public Function WC(ByVal Nr As Integer) As String
            Return "<WC_" & Nr & ">"
        End Function

#Region "Sprache"
        Private LangTexte As Dictionary(Of Integer, String)
        Private LangCode As String

        ''' <summary>"de" oder "en": CUsettings.Language, sonst Registry StartupLanguage, sonst "de".</summary>
        Public ReadOnly Property LangString As String
            Get
                If LangCode Is Nothing Then
                    Dim Code As String = LCase(Trim(Global.RenleLor.WP_Module1.CUsettings.Language))
                    If Code = "" Then Code = LCase(Trim(GBReg.ReadString(HKey.HKCU, Global.RenleLor.WP_Module1.RegCu, "StartupLanguage", "")))
                    LangCode = If(Code = "", "de", Code)
                End If
                Return LangCode
            End Get
        End Property

        ''' <summary>Text Nummer Nr in der aktuellen Sprache aus Sprachen\&lt;LangString&gt;.txt neben der exe; fehlt er: "".</summary>
        Public Function LangTxt(ByVal Nr As Integer) As String
            Dim Texte As Dictionary(Of Integer, String) = LangTexte
            If Texte Is Nothing Then
                Texte = SpracheLaden(LangString)
                LangTexte = Texte
            End If
            Dim Txt As String = Nothing
            If Texte.TryGetValue(Nr, Txt) Then Return Txt
            Return ""
        End Function

        ''' <summary>Leert den Sprachpuffer: der nächste LangTxt liest die Sprache neu.</summary>
        Public Sub ClearLangTexte()
            LangTexte = Nothing
            LangCode = Nothing
        End Sub

        ' Zeilen "<Nummer><TAB><Text>", im Text \n, \t und \\; Zeilen mit # sind Kommentare.
        Private Function SpracheLaden(ByVal Code As String) As Dictionary(Of Integer, String)
            Dim Liste As New Dictionary(Of Integer, String)
            Dim Datei As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sprachen", Code & ".txt")
            If Not IO.File.Exists(Datei) Then Datei = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sprachen", "de.txt")
            If Not IO.File.Exists(Datei) Then Return Liste
            For Each Zeile As String In IO.File.ReadAllLines(Datei, Text.Encoding.UTF8)
                Dim Tab As Integer = Zeile.IndexOf(vbTab)
                Dim Nr As Integer
                If Not Zeile.StartsWith("#") AndAlso Tab > 0 AndAlso Integer.TryParse(Zeile.Substring(0, Tab), Nr) Then
                    Liste(Nr) = Text.RegularExpressions.Regex.Replace(Zeile.Substring(Tab + 1), "\\([nt\\])",
                        Function(m) If(m.Groups(1).Value = "n", vbCrLf, If(m.Groups(1).Value = "t", vbTab, "\")))
                End If
            Next
            Return Liste
        End Function

        ''' <summary>Kurzer Text des Hilfsbereichs ohne eigene Textnummer.</summary>
        Friend Function DeEn(ByVal De As String, ByVal En As String) As String
            Return If(LangString = "en", En, De)
        End Function
#End Region

#Region "Start"
        Friend Function MitBS(ByVal Pfad As String) As String
            Return Pfad.TrimEnd("\"c, "/"c) & "\"
        End Function

        ' Je Lauf ein eigener Ordner im Temp-Ordner des Systems, beim Ende gelöscht.
        Private Function SessionTempAnlegen() As String
            Dim Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "RenleLor_" & Guid.NewGuid.ToString("N").Substring(0, 8))
            IO.Directory.CreateDirectory(Ordner)
            AddHandler AppDomain.CurrentDomain.ProcessExit,
                Sub()
                    Try : IO.Directory.Delete(Ordner, True) : Catch : End Try
                End Sub
            Return Ordner & "\"
        End Function

        Private Function SonderOrdner(ByVal Ordner As Environment.SpecialFolder, ByVal Ersatz As String) As String
            Dim Pfad As String = Environment.GetFolderPath(Ordner)
            Return MitBS(If(Pfad = "", Ersatz, Pfad))
        End Function

        Private Function OrdnerErmitteln() As OrdnerPfade
            Dim O As New OrdnerPfade
            O.TempFolder = MitBS(IO.Path.GetTempPath())
            O.ProgrammeOrdner = SonderOrdner(Environment.SpecialFolder.ProgramFiles, "/opt")
            O.WindowsFolder = SonderOrdner(Environment.SpecialFolder.Windows, "/usr")
            O.Current_User.Personal = SonderOrdner(Environment.SpecialFolder.Personal, Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
            O.Local_Machine.CommonAppData = SonderOrdner(Environment.SpecialFolder.CommonApplicationData, "")
            If Not GBFF.FolderWriteable(O.Local_Machine.CommonAppData) Then O.Local_Machine.CommonAppData = SonderOrdner(Environment.SpecialFolder.LocalApplicationData, "")
            O.GBCommonPfad = SonderOrdner(Environment.SpecialFolder.CommonProgramFiles, O.Local_Machine.CommonAppData)
            O.GBLicencesPfad = O.Local_Machine.CommonAppData & "DordaVia\Licences\"
            Return O
        End Function

        ''' <summary>
        ''' Liest die Lizenz, die frmLizenzAendern speichert (gleiche Datei, gleicher Schlüssel, gleiche
        ''' Zeilenfolge). Edition und Plätze ergäben sich nur aus dem Code, dessen Algorithmus nicht
        ''' vorliegt: es bleibt bei Lite mit einem Platz.
        ''' </summary>
        Private Function LizenzLaden() As ProduktSetting
            Dim L As New ProduktSetting With {.EditionTyp = EdiTp.Lite, .NetworkLizenz = 1, .LizCode = "", .RegUser = "", .RegCompany = "", .CreationDate = "", .UseDaysList = ""}
            Dim G As String = UCase(Product.GUID)
            Dim T() As String = Split(G, "-")
            Dim Datei As String = Folders.GBLicencesPfad & Mid(T(0), 2, 2) & Mid(T(1), 2, 2) & Mid(T(2), 2, 2) & Mid(T(3), 2, 2) & Mid(T(4), 2, 2) & WC(9)
            If Not GBFF.FileExist(Datei) Then Return L
            G = StrReverse(Replace(Replace(Replace(G, "-", ""), "{", ""), "}", ""))
            Dim Z() As String = Split(GBFF.DecryptString128Bit(GBFF.GetFileContent(Datei, True), Mid(G, 3, 16) & WC(2)), vbCrLf)
            If UBound(Z) < 13 OrElse Z(0) <> "---" Then Return L
            L.CreationDate = Z(1) : L.LizCode = Z(3) : L.RegUser = Z(4) : L.RegCompany = Z(5)
            L.MaxUseDays = Val(Z(6)) : L.MaxCalendarDays = Val(Z(7)) : L.ExipreDate = Val(Z(8)) : L.MaxStartupCounts = Val(Z(9))
            L.UseDaysList = Z(10) : L.CurrentStartups = Val("&H" & Z(11)) : L.SummeUseDays = Val("&H" & Z(12))
            Product.RegOwner = L.RegUser
            Product.RegCompany = L.RegCompany
            Return L
        End Function

        Private Function RAMGesamt() As Double
            Try
                Return New Microsoft.VisualBasic.Devices.ComputerInfo().TotalPhysicalMemory
            Catch
                Return 0
            End Try
        End Function
#End Region

    End Module

End Namespace
