Imports System.Data.OleDb
Imports Leadtools
Imports Leadtools.Codecs

Partial Public Class WP_Class1

    Dim acConn As New OleDbConnection
    Dim acDBr As OleDbDataReader
    Dim fConn As New OleDbConnection
    Dim fDBr As OleDbDataReader
    Dim mcConn As New OleDbConnection
    Dim mcDBr As OleDbDataReader
    Dim Archi_Datei As String
    Dim Archi_isRunning As Boolean
    Dim Archi_Archiv As Integer
    Dim Archi_Lebenslauf As Integer
    Dim Archi_Email As Integer
    Dim Archi_Druckreport As Integer
    Dim Archi_Logins As Integer
    Dim Archi_AktionLog As Integer
    Dim Archi_DelOnly As Boolean
    ''' <summary>
    ''' Shared LEADTOOLS codec object and current image. Each LEAD_ method disposes both through
    ''' LEAD_Freigeben and creates a new RasterCodecs before loading, so a loaded image only lives
    ''' until the next LEAD_ call. Two such calls running at the same time would overwrite each
    ''' other's image.
    ''' </summary>
    Dim Codecs As Leadtools.Codecs.RasterCodecs
    Dim img As Leadtools.RasterImage

    ''' <summary>
    ''' Identity and rights record for a user. Each THus_ structure below groups the rights for one
    ''' program area: Sichtbar says whether the area is shown, and the Darf... flags allow single
    ''' actions in it.
    ''' </summary>
    Structure TheUser
        Dim WinAdmin As Boolean
        Dim WPAdmin As Boolean
        Dim LoginDate As Double
        Dim LoginTime As Double
        Dim Loginname As String
        Dim PersonalID As String
        Dim Info As WPUinf

        Dim Allgemein As THus_Allg
        Dim FaelligeWartungsarbeiten As Thus_Faellige
        Dim InAuftragGegebene As THus_InAuftrag
        Dim MaschinenDB As THus_MaschDB
        Dim EinmaligeWartungen As THus_EinmalWart
        Dim Planung As THus_Planen
        Dim Kopfdaten As THus_Kopfdata
        Dim Archiv As THus_Archiv
        Dim Lebenslauf As THus_Leblauf
        Dim StoerungsModul As THus_Stoermodul
        Dim ErstatzteileMaterial As THus_Material
        Dim Wartungspersonal As THus_WartPersonal
        Dim Benutzermanager As THus_BenMan
        Dim Kontakte As THus_Kontakt
        Dim Druckreport As THus_DruckRep
        Dim AufgabenTermine As THus_AufgTermine
        Dim Notizen As THus_Notz
        Dim GesendeteEmails As THus_GesMails

    End Structure
    Structure THus_DruckRep
        Dim Sichtbar As Boolean
        Dim DarfLoeschen As Boolean
        Dim DarfErneutDrucken As Boolean
    End Structure
    Structure THus_GesMails
        Dim Sichtbar As Boolean
        Dim DarfEmailsAndererSehen As Boolean
        Dim DarfLoeschen As Boolean
        Dim DarfErneutSenden As Boolean
    End Structure
    Structure THus_Notz
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_AufgTermine
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_Kontakt
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_BenMan
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
        Dim DarfRechteAndererAendern As Boolean
    End Structure
    Structure THus_WartPersonal
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_Material
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_Stoermodul
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
        Dim DarfPrioritaetAendern As Boolean
        Dim DarfStatusAendern As Boolean
    End Structure
    Structure THus_Leblauf
        Dim Sichtbar As Boolean
        Dim DarfNeu As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
        Dim DarfBildOeffnen As Boolean
        Dim DarfZeichnungOeffnen As Boolean
        Dim DarfAnhangOeffnen As Boolean
    End Structure
    Structure THus_Archiv
        Dim Sichtbar As Boolean
        Dim DarfAnhangOeffnen As Boolean
    End Structure
    Structure THus_Kopfdata
        Dim Sichtbar As Boolean
        Dim DarfNeue As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    Structure THus_Planen
        Dim Sichtbar As Boolean
    End Structure
    Structure THus_EinmalWart
        Dim Sichtbar As Boolean
        Dim DarfNeue As Boolean
        Dim DarfAendern As Boolean
        Dim DarfLoeschen As Boolean
    End Structure
    ''' <summary>
    ''' The machine-database rights are the most fine-grained. Departments, machines and maintenance
    ''' tasks each have their own create, rename/change and delete flags. GesperrteAbteilungen is
    ''' kept as a single string, not as a list.
    ''' </summary>
    Structure THus_MaschDB
        Dim Sichtbar As Boolean
        Dim DarfNeueAbteilung As Boolean
        Dim DarfAbteilungUmbenennen As Boolean
        Dim DarfAbteilungLoeschen As Boolean
        Dim DarfNeueMaschine As Boolean
        Dim DarfMaschineUmbenenen_KopfDatenAendern_Bild As Boolean
        Dim DarfMaschineLoeschen As Boolean
        Dim DarfKopfdaten_Zuordnen As Boolean
        Dim DarfNeueWartungsarbeit As Boolean
        Dim DarfWartungsarbeitAendern As Boolean
        Dim DarfWartungsarbeitLoeschen As Boolean
        Dim GesperrteAbteilungen As String
    End Structure
    Structure THus_InAuftrag
        Dim Sichtbar As Boolean
        Dim DarfAustragen As Boolean
    End Structure
    Structure Thus_Faellige
        Dim Sichtbar As Boolean
        Dim DarfAuftraegeErteilen As Boolean
        Dim DarfFaelligkeitenVerschieben As Boolean
    End Structure
    Structure THus_Allg
        Dim KontoLaeuftNieAb As Boolean
        Dim KontoIstGesperrt As Boolean
        Dim KannKennwortAendern As Boolean
        Dim MussKennwortAendern As Boolean
        Dim GenerellKeineSchreibrechte As Boolean
        Dim DarfImportieren As Boolean
        Dim DarfDatensicherung As Boolean
        Dim DarfDatenwiederherstellung As Boolean
        Dim DarfArchivieren As Boolean
    End Structure
    Structure WPUinf
        Dim PersonalID As String
        Dim Anrede As String
        Dim Vorname As String
        Dim Nachname As String
        Dim Abteilung As String
        Dim Telefon As String
        Dim Email As String
        Dim Benutzername As String
        Dim Kennwort As String
        Dim Beschreibung As String
        Dim RechteString As String
    End Structure

    ''' <summary>
    ''' Main-window layout, stored as part of CUsetting. The AttrFarbe_ fields hold color names as
    ''' text, and CuSetinGrenzen fills empty ones with Blue, Green, Gray and IndianRed.
    ''' </summary>
    Structure fMa
        Dim Bounds As Rectangle
        Dim WindowState As Single
        Dim FrmMax As Boolean
        Dim Init As Boolean
        Dim RibbonCollapsed As Boolean

        Dim NavBarWidth As Integer
        Dim NavBarHeight As Integer
        Dim NavBarArea As Integer
        Dim LastKate As String
        Dim DatentraegerWidth As Integer
        Dim VorschauPos As Integer
        Dim DateiviewWidth As Integer
        Dim DateiviewHeight As Integer
        Dim DriveinfoHeight As Integer
        Dim AttrFarbe_Compressed As String
        Dim AttrFarbe_Encrypted As String
        Dim AttrFarbe_Hidden As String
        Dim AttrFarbe_System As String
    End Structure
    ''' <summary>
    ''' Search options, used twice in CUsetting (Suchen and ErweitertSuche). On the first
    ''' CuSetinGrenzen run (Init False), NichtGanzesWort is set True in both and NichtDokVorschauen
    ''' in Suchen only. CheckAddAutoComplete fills only the AutoComplete list of Suchen.
    ''' </summary>
    Structure SuchOpt
        Dim NichtGanzesWort As Boolean

        Dim NichtDokVorschauen As Boolean

        Dim NichtAlleSpalten As Boolean
        Dim Spalte_Bezeichnung As Boolean
        Dim Spalte_Notiz As Boolean
        Dim Spalte_OrdnerNotiz As Boolean
        Dim Spalte_AufbewOrt As Boolean
        Dim Spalte_Nummer As Boolean
        Dim Spalte_DateienOrdner As Boolean
        Dim Spalte_Album As Boolean
        Dim Spalte_Interpret As Boolean
        Dim Spalte_Titel As Boolean
        Dim Spalte_ID3Tags As Boolean

        Dim SuchoptCollapsed As Boolean
        Dim AdvandedBounds As System.Drawing.Rectangle
        Dim AdvancedMaximized As Boolean

        Dim HideToolTipps As Boolean
        Dim Col0 As Integer
        Dim Col1 As Integer
        Dim Col2 As Integer
        Dim Col3 As Integer
        Dim Col4 As Integer
        Dim Col5 As Integer
        Dim Col6 As Integer
        Dim Col7 As Integer
        Dim AutoComplete As System.Windows.Forms.AutoCompleteStringCollection

        Dim DoubleClickOpenFile As Boolean
    End Structure
    ''' <summary>
    ''' Column set for a seven-column list. CuSetinGrenzen forces Breite and Hidden to exactly
    ''' indices 0 to 6 and clamps each width to 20..800, giving 180 to a zero entry. It also
    ''' defaults SpaltenOrder to the pipe-separated order 0|1|2|3|4|5|6.
    ''' </summary>
    Structure DtrSpC
        Dim SpaltenOrder As String
        Dim Breite() As Integer
        Dim Hidden() As Integer

        Dim RowWordWrap As Boolean
    End Structure
    Structure MCD
        Dim AlbumInterpret As Boolean
        Dim Kategorie As Boolean
        Dim Genre As Boolean
        Dim Jahr As Boolean
        Dim ABW As Boolean
        Dim Notiz As Boolean
        Dim Nr As Boolean
        Dim ArchivDatum As Boolean
        Dim Titelliste As Boolean
        Dim LastKate As String
    End Structure
    Structure Ubers
        Dim Typ As Boolean
        Dim Kate As Boolean
        Dim Nr As Boolean
        Dim ABW As Boolean
        Dim Notiz As Boolean
        Dim ArchivDatum As Boolean
        Dim LastKate As String
    End Structure
    Structure Dattr
        Dim Typ As Boolean
        Dim Kate As Boolean
        Dim Nr As Boolean
        Dim ABW As Boolean
        Dim Notiz As Boolean
        Dim ArchivDatum As Boolean
        Dim Ordner As Boolean
        Dim Dateien As Boolean
        Dim Dateiname As Boolean
        Dim Groesse As Boolean
        Dim DateiDatum As Boolean
        Dim Attr As Boolean
        Dim Dauer As Boolean
        Dim ID3 As Boolean
        Dim Abmessungen As Boolean
        Dim LastKate As String
    End Structure

    ''' <summary>
    ''' Print and export options. Uebersicht, Datentraeger and MusikCDs each hold one
    ''' column-visibility set plus the last chosen category for that view.
    ''' </summary>
    Structure DrkExpt
        Dim Bounds As Rectangle
        Dim Maximized As Boolean
        Dim Uebersicht As Ubers
        Dim Datentraeger As Dattr
        Dim MusikCDs As MCD
        Dim Bereich As Integer
        Dim ExportPath As String
        Dim NotOpenExport As Boolean
        Dim ExportWordExpanded As Boolean
    End Structure
    Structure DwnTD
        Dim SourceFile As String
        Dim DestinationFile As String
        Dim ToDoAfter As String
        Dim TDAarguments As String
    End Structure
    Structure EmlSchr
        Dim Bounds As Rectangle
        Dim Fullscreen As Boolean
        Dim AwSource As Integer
        Dim AwHideGroups As Boolean
        Dim AwCol1 As Integer
        Dim AwCol2 As Integer
        Dim RibbonCollapsed As Boolean
    End Structure
    ''' <summary>
    ''' Printer capabilities kept as arrays, so that PrPrev.Printers can hold one entry per printer
    ''' with its paper sizes and paper sources.
    ''' </summary>
    Structure PrPps
        Dim Name As String
        Dim CanDuplex As Boolean
        Dim PaperSizes() As Drawing.Printing.PaperSize
        Dim PaperSources() As Drawing.Printing.PaperSource
    End Structure
    Structure PrPrev
        Dim Bounds As Rectangle
        Dim Fullscreen As Boolean
        Dim Printers() As PrPps
        Dim ExportPfad As String
        Dim ExportFilterindex As Integer
    End Structure
    Structure Bck
        Dim BackupFolder As String
        Dim LastCompFakt As Integer
        Dim msPerMB As Double
    End Structure
    Structure ALogn
        Dim UseAutoLogin As Boolean
        Dim DefaultLoginName As String
        Dim DefaultLoginPwd As String
    End Structure
    Structure TTps
        Dim DisabledAll As Boolean
        Dim Color As DevComponents.DotNetBar.eTooltipColor
    End Structure
    ''' <summary>
    ''' Machine-wide settings, written to GlobalSettings.xml by Save_Global_Settings and read by
    ''' Load_Global_Settings, with GlobalSetInGrenzen keeping them in range. CPUCores is treated as
    ''' a bit mask with one bit per core; its upper limit is the mask with every core's bit set.
    ''' </summary>
    Structure GlobalSetting
        Dim UseLogin As Boolean

        Dim AutoBackup_Start As Boolean
        Dim AutoBackup_Ende As Boolean
        Dim AutoBackupsLoeschenNachTagen As Integer
        Dim DisableAutoupdateSearch As Boolean
        Dim Ordner_Datenbank As String
        Dim Ordner_Vorlagen As String
        Dim Ordner_AutoBackups As String
        Dim WriteSessionErrorLog As Boolean
        Dim AutoLogin As ALogn
        Dim ColorSchema As DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme
        Dim DisableMultiCoreSupport As Boolean
        Dim ProzessPrioritaet As Integer
        Dim CPUCores As Integer


    End Structure
    Structure DBSetting
        Dim GesendeteEmailsNichtSpeichern As Boolean
    End Structure
    ''' <summary>
    ''' Archiving options. CuSetinGrenzen clamps TXT, DOC and PDF lengths to 50..500000, XLS_Rows to
    ''' 50..60000, PIC_Size to 50..250 and MaxMB to 1..500. A zero value first gets its default
    ''' (2000, 5000, 5000, 200, 120, 5). The minSize_ fields only get a default when they are zero.
    ''' </summary>
    Structure Archi
        Dim Bounds As System.Drawing.Rectangle
        Dim Maximized As Boolean
        Dim DisableAudioCDCDText As Boolean
        Dim DisableAudioCDFreedb As Boolean
        Dim AudioCDLastPicAddFolder As String
        Dim DisablePWDFrage As Boolean

        Dim Read_EXE_Icon As Boolean
        Dim Read_ICO_Icon As Boolean
        Dim MutiThreading_Disabled As Boolean
        Dim Disable_TXT As Boolean
        Dim TXT_Length As Integer
        Dim Disable_DOC As Boolean
        Dim DOC_Length As Integer
        Dim Disable_PDF As Boolean
        Dim PDF_Length As Integer
        Dim Disable_XLS As Boolean
        Dim XLS_Rows As Integer
        Dim Disable_PIC As Boolean
        Dim PIC_Size As Integer
        Dim Disable_ID3Tag As Boolean
        Dim ProcessPrio As Integer
        Dim Disable_ZIP As Boolean
        Dim Disable_RAR As Boolean
        Dim Disable_CAB As Boolean
        Dim LastKateID As String
        Dim MaxMB As Integer
        Dim GadgetPos As System.Drawing.Point
        Dim minSize_Word As Integer
        Dim minSize_Excel As Integer
        Dim minSize_TXT As Integer
        Dim minSize_PDF As Integer
        Dim minSize_Bild As Integer
        Dim minSize_ID3 As Integer
    End Structure
    Structure AutoCompletes
        Dim Emailadressen As System.Windows.Forms.AutoCompleteStringCollection
    End Structure
    Structure AlternEdit
        Dim istNotiz As Boolean
        Dim Titel As String
        Dim Filename As String
    End Structure
    Structure NotzEdit
        Dim RibbonCollapsed As Boolean
        Dim Bounds As System.Drawing.Rectangle
        Dim WindowState As System.Windows.Forms.FormWindowState
        Dim HideLineale As Boolean
        Dim AnsichtEntwurf As Boolean
        Dim HideTabellenGitternetz As Boolean
        Dim ExportFilterIndex As Integer
        Dim ExportPath As String
    End Structure



    ''' <summary>
    ''' Per-user settings. Save_CU_Settings XML-serializes the whole structure and stores it,
    ''' zipped, in the Settings table under one entry per login name and computer; Load_CU_Settings
    ''' restores it. Init marks that the one-time defaults in CuSetinGrenzen have already been
    ''' applied.
    ''' </summary>
    Structure CUsetting
        Dim Language As String

        Dim LastTipp As Integer
        Dim ToolTipps As TTps
        Dim ClassicSearch As Boolean
        Dim BeendenBestaetigen As Boolean
        Dim Init As Boolean
        Dim ColorSchema As DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme

        Dim ColorLayer As System.Drawing.Color
        Dim ColorL_A As Byte
        Dim ColorL_R As Byte
        Dim ColorL_G As Byte
        Dim ColorL_B As Byte
        Dim UseColorLayer As Boolean

        Dim HideDBAccessInfo As Boolean
        Dim HideCPULoad As Boolean

        Dim FMain As fMa

        Dim DruckVorschau As PrPrev

        Dim Email As Mls
        Dim EmailNeu As EmlSchr

        Dim NotizEditor As NotzEdit

        Dim AusblendenMinimiert As Boolean

        Dim DruckenFontName As String
        Dim DruckenFontSize As Integer
        Dim DruckenMarginLeft As Integer
        Dim DruckenMarginRight As Integer
        Dim DruckenMarginTop As Integer
        Dim DruckenMarginBottom As Integer

        Dim Archivieren As Archi
        Dim Suchen As SuchOpt
        Dim ErweitertSuche As SuchOpt
        Dim Datensicherung As Bck
        Dim mindV As Integer

        Dim SpaltenSet As DtrSpC
        Dim EigeneFilter As ArrayList
        Dim DruckenExport As DrkExpt
        Dim NoHintDangerFile As Boolean

    End Structure

    ''' <summary>
    ''' Saves CUsettings in two stages. First the XML file (default
    ''' SessionTemp\CurrentUserSettings.xml) is written with a .bak safety copy: the old file is
    ''' moved to .bak and the new one is serialized. On success .bak is deleted; on failure the
    ''' partial file is deleted and .bak is moved back. Then the resulting file is zipped and
    ''' written into the sImg column of the user's Settings row, which is created first when
    ''' missing.
    ''' </summary>
    Sub Save_CU_Settings(Optional ByVal Filename As String = "")

        Dim dummy As Integer = 0
        If Filename = "" Then Filename = SessionTemp & "CurrentUserSettings.xml"
        CheckFolder(Filename)
        If AllowULog Then AddToUserActionLog("Persönliche Einstellungen speichern", Filename)

        Try
            Try
                ' An old .bak is removed first, because File.Move fails when the target already
                ' exists.
                IO.File.Delete(Filename & ".bak")
            Catch : End Try
            Try
                ' On the very first save there is no file to move. The error is ignored and no
                ' backup exists, so a failed first save leaves no settings file at all.
                IO.File.Move(Filename, Filename & ".bak")
            Catch : End Try

            Dim SerializerObj As New System.Xml.Serialization.XmlSerializer(GetType(WP_Class1.CUsetting))
            Dim WriteFileStream As New System.IO.FileStream(Filename, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Write)
            Try
                SerializerObj.Serialize(WriteFileStream, CUsettings)
            Finally
                ' This Close sits in Finally, so the file is released even when Serialize throws
                ' and the outer Catch can delete the partial file.
                WriteFileStream.Close()
            End Try
            WriteFileStream = Nothing : SerializerObj = Nothing
            Try
                IO.File.Delete(Filename & ".bak")
            Catch : End Try
        Catch ex As Exception
            If AllowULog Then AddToUserActionLog("FEHLER: Persönliche Einstellungen speichern", Filename & ", [" & ex.Message & "]")
            ' The partial file is deleted before the move, because File.Move does not overwrite.
            ' After this the previous settings are back under the normal name.
            Try : IO.File.Delete(Filename) : Catch : End Try
            Try : IO.File.Move(Filename & ".bak", Filename) : Catch : End Try
        End Try
        ' The upload only runs when no .bak is left and a non-empty file exists. After a failed
        ' save whose restore succeeded, the restored previous settings are uploaded. If the backup
        ' could neither be cleaned up nor restored, nothing is uploaded.
        If Not IO.File.Exists(Filename & ".bak") And IO.File.Exists(Filename) Then
            If GBFF.FileSize(Filename) > 0 Then
                Try : IO.File.Delete(Filename & ".zip") : Catch : End Try
                GBFF.ZippOneFile(Filename, Filename & ".zip", False, False)
            End If
        End If

        If IO.File.Exists(Filename & ".zip") Then
            Dim AccConn As New OleDbConnection(oConn.ConnectionString)
            Dim AccComm As New OleDbCommand
            AccComm.Connection = AccConn
            ' The row key is "Setting." + login name (passed through GBDB.Remove_Sonderzeichen
            ' with limit 220) + "." + computer name. For login anna on computer PC1 it is
            ' Setting.anna.PC1, when that function leaves both names unchanged. Load_CU_Settings
            ' builds the same key, so the two must stay in step.
            Dim Entry As String = "Setting." & GBDB.Remove_Sonderzeichen(WPUser.Loginname, True, 220, False) & "." & GBDB.Remove_Sonderzeichen(My.Computer.Name, True, 0, False)
            AccComm.CommandText = "SELECT COUNT(Entry) FROM Settings WHERE Entry=?"
            AccComm.Parameters.AddWithValue("?", Entry)
            AccConn.Open()
            Dim AccDBr As OleDbDataReader = AccComm.ExecuteReader
            AccDBr.Read()
            ' A missing row is inserted with empty sVal and sImg. The reader is closed before
            ' ExecuteNonQuery because the connection cannot run another command while a reader is
            ' open on it.
            If Val(AccDBr(0)) = 0 Then
                AccComm.CommandText = "INSERT INTO Settings (Entry, sVal, sImg) VALUES (?, '', '')"
                AccDBr.Close()
                AccComm.ExecuteNonQuery()
            End If
            Try : AccDBr.Close() : Catch : End Try
            ' sImg is emptied before GBDB.InsertFile stores the new zip into the same row, which
            ' is selected by a literal Entry='...' condition.
            AccComm.CommandText = "UPDATE Settings SET sImg='' WHERE Entry=?"
            AccComm.ExecuteNonQuery()
            AccConn.Close()
            GBDB.InsertFile(Filename & ".zip", "Settings", "sImg", "Entry='" & Entry & "'")
            ' Only the temporary .bak and .zip are removed. The XML file itself stays in place, so
            ' Load_CU_Settings finds it locally and does not need the database copy.
            Try : IO.File.Delete(Filename & ".bak") : Catch : End Try
            Try : IO.File.Delete(Filename & ".zip") : Catch : End Try
        End If

    End Sub

    ''' <summary>
    ''' Loads the user settings into CUsettings and returns them. When the XML file is missing, the
    ''' zipped copy stored under this user's and computer's Settings entry is extracted and unpacked
    ''' to SessionTemp\CurrentUserSettings.xml. This fallback always uses the default path, so it
    ''' only helps when Filename is the default. If no file is found, the current CUsettings are
    ''' clamped and returned.
    ''' </summary>
    Function Load_CU_Settings(Optional ByVal Filename As String = "") As WP_Class1.CUsetting
        If Filename = "" Then Filename = SessionTemp & "CurrentUserSettings.xml"
        If AllowULog Then AddToUserActionLog("Persönliche Einstellungen laden", Filename)

        CheckFolder(Filename)

        If Not GBFF.FileExist(Filename) Then
            Dim Entry As String = "Setting." & GBDB.Remove_Sonderzeichen(WPUser.Loginname, True, 220, False) & "." & GBDB.Remove_Sonderzeichen(My.Computer.Name, True, 0, False)
            GBDB.ExtractFile(SessionTemp & "CurrentUserSettings.zip", "Settings", "sImg", "Entry='" & Entry & "'", 100)
            If GBFF.FileExist(SessionTemp & "CurrentUserSettings.zip") Then GBFF.UnzippOneFile(SessionTemp & "CurrentUserSettings.zip", SessionTemp & "CurrentUserSettings.xml", True, True)
        End If

        If GBFF.FileExist(Filename) Then
            Dim SerializerObj As New System.Xml.Serialization.XmlSerializer(GetType(WP_Class1.CUsetting))
            Dim ReadFileStream As New System.IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Try
                ' The deserialized values replace CUsettings completely and are clamped by
                ' CuSetinGrenzen before being returned.
                CUsettings = DirectCast(SerializerObj.Deserialize(ReadFileStream), CUsetting)
                ReadFileStream.Close()
                ReadFileStream = Nothing : SerializerObj = Nothing
                CuSetinGrenzen()
                Load_CU_Settings = CUsettings
            Catch ex As Exception
                ' A file that cannot be parsed leads to a question to the user (LangTxt
                ' 1500/1501). Yes discards both temporary files and starts again from defaults via
                ' SetzeGrundeinstellungen(True). No ends the application with End, so the
                ' assignment after End never runs.
                Dim Ret As MsgBoxResult = GBFunc.GBmsg(LangTxt(1500), LangTxt(1501), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
                If Ret = MsgBoxResult.Yes Then
                    ' The stream is closed here first, because on this path it was never closed
                    ' and the open handle would block deleting the XML file.
                    ReadFileStream.Close() : ReadFileStream = Nothing

                    If GBFF.FileExist(SessionTemp & "CurrentUserSettings.zip") Then IO.File.Delete(SessionTemp & "CurrentUserSettings.zip")
                    If GBFF.FileExist(SessionTemp & "CurrentUserSettings.xml") Then IO.File.Delete(SessionTemp & "CurrentUserSettings.xml")
                    CUsettings = New CUsetting
                    SetzeGrundeinstellungen(True)
                    Load_CU_Settings = CUsettings
                Else
                    End
                    Load_CU_Settings = CUsettings
                End If
            End Try
        Else
            CuSetinGrenzen()
            Return CUsettings
        End If
    End Function
    ''' <summary>
    ''' Clamps CUsettings to valid ranges after loading. Zero counts as "not set", since a fresh or
    ''' partly deserialized structure holds zeros. Each zero check runs before the lower-bound
    ''' check, so 0 gets the default rather than the minimum. Example: TXT_Length 0 becomes 2000, 30
    ''' becomes 50 and 600000 becomes 500000.
    ''' </summary>
    Sub CuSetinGrenzen()
        If CUsettings.ToolTipps.Color = DevComponents.DotNetBar.eTooltipColor.Default Then CUsettings.ToolTipps.Color = CUsettings.ToolTipps.Color

        If CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue Then CUsettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue




        ' An empty print font name becomes Segoe UI. A size outside 8..30, including 0, becomes
        ' 11.
        If CUsettings.DruckenFontName = "" Then CUsettings.DruckenFontName = "Segoe UI"
        If CUsettings.DruckenFontSize < 8 Or CUsettings.DruckenFontSize > 30 Then CUsettings.DruckenFontSize = 11

        If CUsettings.DruckenFontSize < 8 Or CUsettings.DruckenFontSize > 30 Then CUsettings.DruckenFontSize = 11
        ' Margins below 5 fall back to per-side defaults: left 15, right 10, top 10, bottom 25.
        If CUsettings.DruckenMarginLeft < 5 Then CUsettings.DruckenMarginLeft = 15
        If CUsettings.DruckenMarginRight < 5 Then CUsettings.DruckenMarginRight = 10
        If CUsettings.DruckenMarginTop < 5 Then CUsettings.DruckenMarginTop = 10
        If CUsettings.DruckenMarginBottom < 5 Then CUsettings.DruckenMarginBottom = 25
        If CUsettings.Archivieren.TXT_Length = 0 Then CUsettings.Archivieren.TXT_Length = 2000
        If CUsettings.Archivieren.TXT_Length < 50 Then CUsettings.Archivieren.TXT_Length = 50
        If CUsettings.Archivieren.TXT_Length > 500000 Then CUsettings.Archivieren.TXT_Length = 500000
        If CUsettings.Archivieren.DOC_Length = 0 Then CUsettings.Archivieren.DOC_Length = 5000
        If CUsettings.Archivieren.DOC_Length < 50 Then CUsettings.Archivieren.DOC_Length = 50
        If CUsettings.Archivieren.DOC_Length > 500000 Then CUsettings.Archivieren.DOC_Length = 500000
        If CUsettings.Archivieren.PDF_Length = 0 Then CUsettings.Archivieren.PDF_Length = 5000
        If CUsettings.Archivieren.PDF_Length < 50 Then CUsettings.Archivieren.PDF_Length = 50
        If CUsettings.Archivieren.PDF_Length > 500000 Then CUsettings.Archivieren.PDF_Length = 500000
        If CUsettings.Archivieren.XLS_Rows = 0 Then CUsettings.Archivieren.XLS_Rows = 200
        If CUsettings.Archivieren.XLS_Rows < 50 Then CUsettings.Archivieren.XLS_Rows = 50
        If CUsettings.Archivieren.XLS_Rows > 60000 Then CUsettings.Archivieren.XLS_Rows = 60000
        If CUsettings.Archivieren.PIC_Size = 0 Then CUsettings.Archivieren.PIC_Size = 120
        If CUsettings.Archivieren.PIC_Size < 50 Then CUsettings.Archivieren.PIC_Size = 50
        If CUsettings.Archivieren.PIC_Size > 250 Then CUsettings.Archivieren.PIC_Size = 250
        If CUsettings.Archivieren.MaxMB = 0 Then CUsettings.Archivieren.MaxMB = 5
        If CUsettings.Archivieren.MaxMB < 1 Then CUsettings.Archivieren.MaxMB = 1
        If CUsettings.Archivieren.MaxMB > 500 Then CUsettings.Archivieren.MaxMB = 500
        ' The minimum sizes only get a default when they are zero; negative values are kept as
        ' they are.
        If CUsettings.Archivieren.minSize_Bild = 0 Then CUsettings.Archivieren.minSize_Bild = 50
        If CUsettings.Archivieren.minSize_Excel = 0 Then CUsettings.Archivieren.minSize_Excel = 5
        If CUsettings.Archivieren.minSize_ID3 = 0 Then CUsettings.Archivieren.minSize_ID3 = 500
        If CUsettings.Archivieren.minSize_PDF = 0 Then CUsettings.Archivieren.minSize_PDF = 50
        If CUsettings.Archivieren.minSize_TXT = 0 Then CUsettings.Archivieren.minSize_TXT = 1024
        If CUsettings.Archivieren.minSize_Word = 0 Then CUsettings.Archivieren.minSize_Word = 5
        If CUsettings.FMain.AttrFarbe_Compressed = "" Then CUsettings.FMain.AttrFarbe_Compressed = "Blue"
        If CUsettings.FMain.AttrFarbe_Encrypted = "" Then CUsettings.FMain.AttrFarbe_Encrypted = "Green"
        If CUsettings.FMain.AttrFarbe_Hidden = "" Then CUsettings.FMain.AttrFarbe_Hidden = "Gray"
        If CUsettings.FMain.AttrFarbe_System = "" Then CUsettings.FMain.AttrFarbe_System = "IndianRed"

        ' ReDim Preserve makes both arrays exactly seven long. Missing or shorter arrays are
        ' extended with zeros, which the loop turns into widths of 180, and longer arrays are cut.
        ' Widths end up in 20..800, so 5 becomes 20 and 1000 becomes 800.
        ReDim Preserve CUsettings.SpaltenSet.Breite(6)
        ReDim Preserve CUsettings.SpaltenSet.Hidden(6)
        For i As Integer = 0 To 6
            If CUsettings.SpaltenSet.Breite(i) = 0 Then CUsettings.SpaltenSet.Breite(i) = 180
            If CUsettings.SpaltenSet.Breite(i) < 20 Then CUsettings.SpaltenSet.Breite(i) = 20
            If CUsettings.SpaltenSet.Breite(i) > 800 Then CUsettings.SpaltenSet.Breite(i) = 800
        Next i
        If CUsettings.SpaltenSet.SpaltenOrder = "" Then CUsettings.SpaltenSet.SpaltenOrder = "0|1|2|3|4|5|6"
        ' One-time defaults. They are applied only while Init is False, and Init is then set, so
        ' once the settings are saved the user's own search choices are no longer overwritten.
        If Not CUsettings.Init Then
            CUsettings.Suchen.NichtGanzesWort = True
            CUsettings.Suchen.NichtDokVorschauen = True
            CUsettings.ErweitertSuche.NichtGanzesWort = True
            CUsettings.Init = True
        End If
    End Sub

    Enum BenAkt
        Irgendwas = 0

        EigenesKennwortAendern = 27
        Login = 28
        EmailSenden = 29
        LogOut = 61
    End Enum
    Enum PrtTpe
        TabellenReport = 1
    End Enum
    Structure PrtVorsch
        Dim SeiteHinzugekommen As Boolean
        Dim DruckTyp As PrtTpe

        Dim LeftMargin As C1.C1Preview.Unit
        Dim RightMargin As C1.C1Preview.Unit
        Dim TopMargin As C1.C1Preview.Unit
        Dim BottomMargin As C1.C1Preview.Unit

        Dim Landscape As Boolean
        Dim Paperkind As Printing.PaperKind
        Dim PaperSource As System.Drawing.Printing.PaperSource
        Dim Font As Font
    End Structure
    Structure Mls
        Dim Server As String
        Dim Port As Integer
        Dim Username As String
        Dim Passwort As String
        Dim EmailAdresse As String
        Dim KlartextName As String
        Dim UnCompressed As Boolean
    End Structure
    Structure PrDefMail
        Dim MailTo As String
        Dim MailSubject As String
        Dim Attachement As String
        Dim BodyText_File As String
        Dim BodyText As String
        Dim BodyReadOnly As Boolean
    End Structure
    Structure EmlInfo
        Dim MailFrom As String
        Dim MailTo As String
        Dim Subject As String
        Dim AttachmentCount As Integer
    End Structure
    Enum OptOeffnenMit
        Standard = 0
        EmailKonfig = 1
    End Enum
    Enum InFrm
        Keine = 0
        Heute = 1
        FaelligeWartungsarbeiten = 2
        InAuftragGegebeneWartungen = 3
        MaschinenDatenbank = 4
        Planung = 5
        Archiv = 6
        Lebenslauf = 7
        ErsatzteileUndMaterial = 8
        Druckreport = 9
        Kontakte = 10
        AufgabenUndTermine = 11
        Notizen = 12
        Postausgang = 13

    End Enum
    Enum LogActionID
        Abteilung_Neu = 1
        Abteilung_Umbenannt = 2
        Abteilung_Geloescht = 3
        Abteilung_Verschoben = 4

    End Enum

    ''' <summary>
    ''' Creates the folder part of a file path if needed, taking everything up to and including the
    ''' last backslash. For C:\Data\x.xml it checks C:\Data\.
    ''' </summary>
    Private Sub CheckFolder(ByVal Filename As String)
        Dim Position As Integer = InStrRev(Filename, "\")
        If Not GBFF.DirExist(Left(Filename, Position)) Then GBFF.MakeDir(Left(Filename, Position))
    End Sub
    ''' <summary>
    ''' Writes GlobalSettings to XML, by default under the common application-data folder in a
    ''' subfolder named after the product (at most 30 characters). It uses the same .bak rotation as
    ''' Save_CU_Settings. On failure it only logs and shows a message (LangTxt 1502/1503); the
    ''' previous file is not moved back and remains only as .bak.
    ''' </summary>
    Sub Save_Global_Settings(Optional ByVal Filename As String = "")
        If Filename = "" Then Filename = Folders.Local_Machine.CommonAppData & "DordaVia\" & _
                GBFF.ErstellDateiname(Product.Name, 30, False) & "\GlobalSettings.xml"
        CheckFolder(Filename)
        If AllowULog Then AddToUserActionLog("Globale Einstellungen speichern", Filename)

        Dim SerializerObj As New System.Xml.Serialization.XmlSerializer(GetType(WP_Class1.GlobalSetting))
        Try
            Try
                IO.File.Delete(Filename & ".bak")
            Catch : End Try
            Try
                IO.File.Move(Filename, Filename & ".bak")
            Catch : End Try

            Dim WriteFileStream As New System.IO.FileStream(Filename, IO.FileMode.Create)
            SerializerObj.Serialize(WriteFileStream, GlobalSettings)
            WriteFileStream.Close()
            WriteFileStream = Nothing : SerializerObj = Nothing
            Try
                IO.File.Delete(Filename & ".bak")
            Catch : End Try
        Catch ex As Exception
            If AllowULog Then AddToUserActionLog("FEHLER: Globale Einstellungen speichern", Filename & " [" & ex.Message & "]")
            Dim Ret As MsgBoxResult = GBFunc.GBmsg(LangTxt(1502), LangTxt(1503), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)

        End Try
    End Sub
    ''' <summary>
    ''' Returns the settings read from the XML file, or the current GlobalSettings when the file
    ''' does not exist. It neither assigns GlobalSettings nor clamps, so the caller must store the
    ''' result and call GlobalSetInGrenzen. A missing file sets isNewGlobalSet. An unreadable file
    ''' shows a message (LangTxt 1504/1505) and ends the application. Unlike most methods here, it
    ''' logs the action even when AllowULog is off.
    ''' </summary>
    Function Load_Global_Settings(Optional ByVal Filename As String = "") As GlobalSetting

        Load_Global_Settings = GlobalSettings
        If Filename = "" Then Filename = Folders.Local_Machine.CommonAppData & "DordaVia\" & _
                GBFF.ErstellDateiname(Product.Name, 30, False) & "\GlobalSettings.xml"

        CheckFolder(Filename)
        AddToUserActionLog("Globale Einstellungen laden", Filename)

        Dim WriteFileStream As System.IO.FileStream = Nothing
        Dim SerializerObj As System.Xml.Serialization.XmlSerializer

        If IO.File.Exists(Filename) Then
            SerializerObj = New System.Xml.Serialization.XmlSerializer(GetType(WP_Class1.GlobalSetting))
            Try
                WriteFileStream = New System.IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Load_Global_Settings = DirectCast(SerializerObj.Deserialize(WriteFileStream), GlobalSetting)

            Catch ex As Exception
                Dim Ret As MsgBoxResult = GBFunc.GBmsg(LangTxt(1504), LangTxt(1505), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
                End
                Load_Global_Settings = GlobalSettings
            End Try
        Else
            isNewGlobalSet = True
            Load_Global_Settings = GlobalSettings
        End If
        ' When the file was missing the stream is still Nothing. The Try swallows the resulting
        ' error, so both paths share the same cleanup.
        Try
            WriteFileStream.Close()
            SerializerObj = Nothing
        Catch ex As Exception : End Try

    End Function

    ''' <summary>
    ''' Keeps GlobalSettings in range: at least one automatic backup moment (start is switched on
    ''' when neither start nor end is set), seven days retention when zero, a process priority of
    ''' 0..3, and a CPU mask within the machine's cores. Example: with CPU_Cores 4 the loop adds
    ''' 1+2+4+8 = 15, so a CPUCores value of 0 or 20 becomes 15.
    ''' </summary>
    Sub GlobalSetInGrenzen()
        If GlobalSettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue Then GlobalSettings.ColorSchema = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
        If Not GlobalSettings.AutoBackup_Ende And Not GlobalSettings.AutoBackup_Start Then GlobalSettings.AutoBackup_Start = True
        If GlobalSettings.AutoBackupsLoeschenNachTagen = 0 Then GlobalSettings.AutoBackupsLoeschenNachTagen = 7

        If GlobalSettings.ProzessPrioritaet < 0 Or GlobalSettings.ProzessPrioritaet > 3 Then GlobalSettings.ProzessPrioritaet = 0
        Dim CPU_Addition As Integer = 0
        For i = 0 To CPU_Cores - 1
            CPU_Addition += Math.Pow(2, i)
        Next
        If GlobalSettings.CPUCores < 1 Or GlobalSettings.CPUCores > CPU_Addition Then GlobalSettings.CPUCores = CPU_Addition
    End Sub
    Sub UpdateGlobalSettingsFromDBSettings()
    End Sub
    ''' <summary>
    ''' Records the login in two tables. Logins holds one row per login name and computer while a
    ''' session is open: an existing row is updated, otherwise one is inserted. DBLogout deletes
    ''' this row and UserLoginCount counts these rows. UserLog gets a new history row per login
    ''' unless the database setting DisableUserLoginLog is non-zero. Names are passed as parameters;
    ''' the date and time serials go into the SQL text with InvariantCulture, so the decimal
    ''' separator is always a point.
    ''' </summary>
    Sub DBLogin()
        'Benutzer anmelden
        AddToUserActionLog("DB-Login")

        Dim CompNa As String = DieserComputerName
        Dim LoginNa As String = GBDB.Remove_Sonderzeichen(WPUser.Loginname, True, 0, False)

        'Benutzeranmeldedaten eintragen: Bei Abmeldung wieder löschen!
        If Val(QueryWertParam("SELECT COUNT(*) FROM Logins WHERE Loginname=? AND LoginComputer=?", LoginNa, CompNa)) = 0 Then
            ExecuteParam("INSERT INTO LOGINS (LoginName, LoginComputer, LoginDatum, LoginZeit) VALUES (?, ?, " & _
                         WPUser.LoginDate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                         WPUser.LoginTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")", LoginNa, CompNa)
        Else
            ExecuteParam("UPDATE LOGINS SET LoginDatum=" & WPUser.LoginDate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", LoginZeit=" & _
                         WPUser.LoginTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Loginname=? AND LoginComputer=?", LoginNa, CompNa)
        End If

        ' Val("") is 0, so when the setting is missing or cannot be read, login logging stays on.
        If Val(GetDBSettingValue("DisableUserLoginLog")) = 0 Then
            ExecuteParam("INSERT INTO UserLog (LoginName, LoginComputer, LoginDatum, LoginZeit) VALUES (?, ?, " & _
                WPUser.LoginDate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                WPUser.LoginTime.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")", LoginNa, CompNa)
        End If
    End Sub
    ''' <summary>
    ''' Ends the session by deleting this user's Logins row and stamping logout date and time on the
    ''' UserLog row. That row is found by login name, computer and the exact LoginDate and LoginTime
    ''' written by DBLogin. These WPUser values must therefore stay unchanged between login and
    ''' logout, or no row is updated.
    ''' </summary>
    Sub DBLogout()
        'Benutzer abmelden!
        AddToUserActionLog("DB-LogOut")

        Dim CompNa As String = DieserComputerName
        Dim LoginNa As String = GBDB.Remove_Sonderzeichen(WPUser.Loginname, True, 0, False)
        ExecuteParam("DELETE FROM LOGINS WHERE LoginName=? AND LoginComputer=?", LoginNa, CompNa)

        If Val(GetDBSettingValue("DisableUserLoginLog")) = 0 Then
            ExecuteParam("UPDATE UserLog SET LogoutDatum=" & Format(GBFunc.DateToSerial(Now), "") & _
                         ", LogoutZeit=" & GBFunc.TimeToSerial(Format(Now, "HH:mm:ss")).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                        " WHERE LoginName=? AND LoginComputer=?" & _
                         " AND LoginDatum=" & WPUser.LoginDate.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                         " AND LoginZeit=" & WPUser.LoginTime.ToString(System.Globalization.CultureInfo.InvariantCulture), LoginNa, CompNa)
        End If
    End Sub

    Sub Read_DBsettings()
        DBzugriff = DBz.Query

        ' Not has lower precedence than =, so this reads Not ((Val * -1) = 0). A stored "1" gives
        ' -1, which is not 0, so the flag is True; "0" or a missing entry gives False.
        DBSettings.GesendeteEmailsNichtSpeichern = Not Val(GetDBSettingValue("Allgemein.EmailsNichtSpeichern")) * -1 = 0

        DBzugriff = DBz.Idle
    End Sub
    Sub Save_DBsettings()
        ' Only admins write shared database settings. CInt(True) is -1; multiplied by -1 and
        ' passed through Abs it gives 1. The flag is therefore stored as "1" or "0", which
        ' Read_DBsettings turns back into True or False.
        If WPUser.WPAdmin Then
            SetDBSettingValue("Allgemein.EmailsNichtSpeichern", Format(Math.Abs(-1 * CInt(DBSettings.GesendeteEmailsNichtSpeichern)), "0"))


        End If
    End Sub
    ''' <summary>
    ''' Returns the decoded sVal of a Settings row. A missing row, a NULL value and any exception
    ''' all give "", so callers cannot tell them apart.
    ''' </summary>
    Function GetDBSettingValue(ByVal Entry As String) As String
        GetDBSettingValue = ""
        Try
            GetDBSettingValue = GBDB.Restore_Sonderzeichen(QueryWertParam("SELECT sVal FROM Settings WHERE Entry=?", Entry))
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Insert-or-update of one Settings row by Entry: the count query decides between INSERT and
    ''' UPDATE. GBDB.Remove_Sonderzeichen escapes the value and limits it to 250 characters; Entry
    ''' is used as given. An exception from the count query returns False.
    ''' </summary>
    Function SetDBSettingValue(ByVal Entry As String, ByVal sVal As String) As Boolean

        Try
            Dim Anz As Integer = Val(QueryWertParam("SELECT COUNT(Entry) FROM Settings WHERE Entry=?", Entry))
            If Anz = 0 Then
                ExecuteParam("INSERT INTO Settings (Entry, sVal) VALUES (?, ?)", Entry, GBDB.Remove_Sonderzeichen(sVal, True, 250, False))
            Else
                ExecuteParam("UPDATE Settings SET sVal=? WHERE Entry=?", GBDB.Remove_Sonderzeichen(sVal, True, 250, False), Entry)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs a parameterized query on a new connection built from oConn's connection string and
    ''' returns the first column of the first row as text. OleDb parameters are positional, so Werte
    ''' must follow the order of the ? marks. No row or NULL gives "", because Convert.ToString maps
    ''' Nothing and DBNull to an empty string. Errors are not caught here; the Finally only closes
    ''' the connection, so exceptions reach the caller.
    ''' </summary>
    Private Function QueryWertParam(ByVal QueryString As String, ByVal ParamArray Werte() As Object) As String
        If AllowULog Then AddToUserActionLog("DB-Query", QueryString)
        Dim PConn As New OleDbConnection(oConn.ConnectionString)
        Dim Comm As New OleDbCommand(QueryString, PConn)
        For Each Wert As Object In Werte
            Comm.Parameters.AddWithValue("?", Wert)
        Next
        Try
            PConn.Open()
            Return Convert.ToString(Comm.ExecuteScalar())
        Finally
            PConn.Close()
            PConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Command counterpart of QueryWertParam, with the same positional ? rules. It catches errors
    ''' itself: it returns False and, when WriteSessionErrorLog is set, writes the command text to
    ''' Errors.log.
    ''' </summary>
    Private Function ExecuteParam(ByVal Command As String, ByVal ParamArray Werte() As Object) As Boolean
        If AllowULog Then AddToUserActionLog("DB-Execute", Command)
        Dim PConn As New OleDbConnection(oConn.ConnectionString)
        Dim Comm As New OleDbCommand(Command, PConn)
        For Each Wert As Object In Werte
            Comm.Parameters.AddWithValue("?", Wert)
        Next
        Try
            PConn.Open()
            Comm.ExecuteNonQuery()
            ExecuteParam = True
        Catch ex As Exception
            ExecuteParam = False
            If GlobalSettings.WriteSessionErrorLog Then AddToErrorLog("DB-Execute Error", ex.Message, Command)
        Finally
            PConn.Close()
            PConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Counts the rows in Logins, that is, sessions registered by DBLogin and not yet removed by
    ''' DBLogout. The count is read from oDBr after GBDB.QueryDB, and any failure there leaves the
    ''' result at 0.
    ''' </summary>
    Function UserLoginCount() As Integer
        AddToUserActionLog("Angemeldete Benutzer zählen")

        GBDB.QueryDB("SELECT COUNT(LoginName) FROM Logins")
        Try : oDBr.Read() : Catch : End Try
        Dim LG As Integer = 0
        Try : LG = Val(oDBr(0)) : Catch : End Try
        UserLoginCount = LG
    End Function


    ''' <summary>
    ''' Appends one tab-separated line (general date and time, info, error text, command) to
    ''' SessionTemp\Errors.log, only when WriteSessionErrorLog is on. The folder is created first,
    ''' and the file is opened in shared append mode and closed after every line.
    ''' </summary>
    Sub AddToErrorLog(ByVal InfoText As String, ByVal ErrorString As String, Optional ByVal Commando As String = "")
        If GlobalSettings.WriteSessionErrorLog Then
            Dim frfo As Integer = FreeFile()
            GBFF.MakeDir(SessionTemp)
            FileOpen(frfo, SessionTemp & "Errors.log", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
            Print(frfo, Format(Now, "G") & Chr(9) & InfoText & Chr(9) & ErrorString & Chr(9) & Commando & vbCrLf)
            FileClose(frfo)
        End If

    End Sub
    ''' <summary>
    ''' Keeps the user action log in memory only. The first call writes a header with date and
    ''' product version, and each entry is a new line "HH:mm:ss&lt;tab&gt;action&lt;tab&gt;values".
    ''' Above 1048576 characters only the newest 1048576 are kept, so the header and the start of
    ''' the oldest remaining line are cut off.
    ''' </summary>
    Sub AddToUserActionLog(ByVal Aktion As String, Optional ByVal Werte As String = "")

        If UserActionLogString = "" Then UserActionLogString = Format(Now, "d") & Chr(9) & "Version " & Product.Version.ToString
        UserActionLogString &= vbCrLf & Format(Now, "HH:mm:ss") & Chr(9) & Aktion & Chr(9) & Werte
        If Len(UserActionLogString) > 1048576 Then UserActionLogString = Right(UserActionLogString, 1048576)
    End Sub


    ''' <summary>
    ''' Tests write access with real I/O. It creates a file with a random GUID name and two random
    ''' GUIDs as content, reads it back and deletes it. The result is True only when the text read
    ''' equals the text written. A missing trailing backslash is added, so C:\Temp gives
    ''' C:\Temp\&lt;guid&gt;.test.
    ''' </summary>
    Function Folderwriteable(ByVal Folder As String) As Boolean
        Dim istschreibbar As Boolean = False
        Dim TextInhalt As String = ""

        If Right(Folder, 1) <> "\" Then Folder = Folder & "\"

        Dim TestDatei As String = Folder & System.Guid.NewGuid.ToString & ".test"
        Dim TestInhalt As String = System.Guid.NewGuid.ToString & vbCrLf & System.Guid.NewGuid.ToString
        GBFF.CreateFile(TestDatei, TestInhalt, False)
        TextInhalt = GBFF.GetFileContent(TestDatei, True)
        If TextInhalt = TestInhalt Then istschreibbar = True
        GBFF.DeleteFile(TestDatei, False, False)
        Return istschreibbar
    End Function

    Sub BuildAutoCompletes()
        'Autocompletes

        DBzugriff = DBz.Query
        AddToUserActionLog("AutoCompleteListen erstellen")
        DBzugriff = DBz.Idle
    End Sub


    ''' <summary>
    ''' Reads a column of RD's current row as text, optionally decoding &lt;#n&gt; tokens through
    ''' GBDB.Restore_Sonderzeichen. Any error (unknown column, NULL, non-text value) gives "". With
    ''' HTMLLeerbeiLeer an empty result becomes &amp;nbsp; and line breaks become &lt;br&gt;, ready
    ''' for an HTML table cell.
    ''' </summary>
    Private Function GetText(ByVal Spaltenname As String, ByVal RD As OleDbDataReader, _
                             Optional ByVal SonderzeichenWiederherstellen As Boolean = True, _
                             Optional ByVal HTMLLeerbeiLeer As Boolean = False) As String
        Dim Rueck As String = ""
        Try
            Dim Tmp As String = RD.GetString(RD.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then Tmp = GBDB.Restore_Sonderzeichen(Tmp)
            Rueck = Tmp
        Catch ex As Exception
        End Try
        If Rueck = "" And HTMLLeerbeiLeer Then Rueck = "&nbsp;"
        If InStr(Rueck, vbCrLf) > 0 And HTMLLeerbeiLeer Then Rueck = Replace(Rueck, vbCrLf, "<br>")
        Return Rueck
    End Function
    ''' <summary>
    ''' Numeric reader helper. The value is converted to Double on assignment, and NULL or a
    ''' non-numeric value throws and gives 0.
    ''' </summary>
    Private Function getZahl(ByVal Spaltenname As String, _
                             ByVal RD As OleDbDataReader) As Double
        Dim Rueck As Double = 0
        Try
            Rueck = RD.GetValue(RD.GetOrdinal(Spaltenname))
        Catch ex As Exception
            Rueck = 0
        End Try
        Return Rueck
    End Function

    Sub QuickBackup(Optional ByVal BeiStart As Boolean = False, _
                    Optional ByVal BeiBeenden As Boolean = False)
        AddToUserActionLog("Schnelldatensicherung")

        ' The registry switch DisableAutoBackup=1 only blocks the automatic calls at start and at
        ' exit. A call with both flags False still continues.
        If GBReg.ReadDWord(HKey.HKLM, RegKey, "DisableAutoBackup", 0) = 1 And _
            (BeiStart = True Or BeiBeenden = True) Then Exit Sub

        If AppConnDefault.ConnServerTyp = ConSrv.Access Then

        End If

    End Sub

    ''' <summary>
    ''' Replaces every occurrence of FindWhat in a TX Text Control document. Each pass searches
    ''' again from position 0 and stops when nothing is selected, so ReplaceWith must not contain
    ''' FindWhat, or the loop never ends. &lt;br&gt; in ReplaceWith becomes a line break. A
    ''' hyperlink is only created when AlsHyperlink is set and both ReplaceWith and HyperlinkZiel
    ''' are non-blank; otherwise plain text is inserted.
    ''' </summary>
    Sub TextControl_Replace(ByVal TextControl As TXTextControl.TextControl, _
                            ByVal FindWhat As String, _
                            ByVal ReplaceWith As String, _
                       Optional ByVal AlsHyperlink As Boolean = False, _
                       Optional ByVal HyperlinkZiel As String = "")
        Dim SearchAgain As Boolean = True
        ' A Nothing ReplaceWith is treated as empty, which simply deletes every occurrence. A
        ' Nothing FindWhat does nothing.
        If ReplaceWith Is Nothing Then ReplaceWith = ""
        If FindWhat Is Nothing Then Exit Sub

        ReplaceWith = Replace(ReplaceWith, "<br>", vbCrLf)
        While SearchAgain
            With TextControl
                .Find(FindWhat, 0, CType(16, TXTextControl.FindOptions))

                If .Selection.Length > 0 Then
                    If Not AlsHyperlink Or _
                        Trim(ReplaceWith) = "" Or _
                        Trim(HyperlinkZiel) = "" Then
                        If ReplaceWith = "" Then
                            .Selection.Text = ""
                        Else
                            .Selection.Text = ReplaceWith
                        End If
                        ' %W.AnweisungsDatei% is matched case-insensitively. After its replacement
                        ' text is inserted, SessionTemp\Anweisung.doc is loaded into the current
                        ' selection as a Word document when that file exists; load errors are
                        ' ignored.
                        Select Case LCase(FindWhat)
                            Case LCase("%W.AnweisungsDatei%")
                                If GBFF.FileExist(SessionTemp & "Anweisung.doc") Then
                                    Try
                                        .Selection.Load(SessionTemp & "Anweisung.doc", TXTextControl.StreamType.MSWord)
                                    Catch ex As Exception
                                    End Try

                                End If
                        End Select
                    Else
                        ' The found text is removed first. Then a HypertextLink is added, with
                        ' ReplaceWith as visible text and HyperlinkZiel as target.
                        .Selection.Text = ""
                        Dim hyperlink As New TXTextControl.HypertextLink( _
                                                    ReplaceWith, HyperlinkZiel)
                        .HypertextLinks.Add(hyperlink)
                    End If
                    SearchAgain = True
                Else
                    SearchAgain = False
                End If
            End With
        End While
    End Sub
    ''' <summary>
    ''' Replaces every occurrence of the marker text Variable with the image file Bild. An empty
    ''' Variable does nothing, and an empty Bild just removes the markers. With AutoMaxScaling,
    ''' LEAD_getScaleMode computes the scale for the printable area (page size minus margins, each
    ''' divided by 39.6), and it replaces the Scaling argument. Otherwise Scaling is used for both
    ''' axes.
    ''' </summary>
    Sub TextControl_InsertImage(ByVal TextControl As TXTextControl.TextControl, ByVal Variable As String, _
                                ByVal Bild As String, Optional ByVal Scaling As Integer = 100, _
                                Optional ByVal AutoMaxScaling As Boolean = False)
        AddToUserActionLog("Textcontrol Bild einfügen", Bild)
        If Variable = "" Then Return
        If Bild = "" Then
            TextControl_Replace(TextControl, Variable, "")
            Exit Sub
        End If
        Dim SearchAgain As Boolean = True
        Dim nscaling As Integer = 100
        If AutoMaxScaling Then nscaling = LEAD_getScaleMode(Bild, (TextControl.PageSize.Width - TextControl.PageMargins.Left - TextControl.PageMargins.Right) / 39.6, (TextControl.PageSize.Height - TextControl.PageMargins.Top - TextControl.PageMargins.Bottom) / 39.6)
        With TextControl
            While SearchAgain
                ' As in TextControl_Replace, every pass searches from position 0. The loop ends
                ' because the inserted image contains no marker text.
                .Find(Variable, 0, CType(16, TXTextControl.FindOptions))
                If .Selection.Length > 0 Then
                    .Selection.Text = ""

                    ' A new Image object is created for each occurrence, so every marker gets its
                    ' own inserted image. An insertion error is ignored and the search continues.
                    Dim Image As New TXTextControl.Image(Bild, 0)
                    With Image
                        .SaveMode = CType(1, TXTextControl.ImageSaveMode)
                        .ExportCompressionQuality = 100
                        .ExportFileName = GBFF.NurDateinameOhnePfadUndExt(Bild & ".png")
                        If Not AutoMaxScaling Then
                            .HorizontalScaling = Scaling
                            .VerticalScaling = Scaling
                        Else
                            .HorizontalScaling = nscaling
                            .VerticalScaling = nscaling
                        End If
                        .Moveable = False
                        .Sizeable = False
                        .ExportFilterIndex = 3
                        .ExportMaxResolution = 300
                    End With

                    Dim result As Boolean
                    Try
                        ' insert the image
                        result = .Images.Add(Image, .Selection.ParagraphFormat.Alignment, _
                            .Selection.Start, CType(2, TXTextControl.ImageInsertionMode))
                    Catch ex As Exception
                    End Try
                    SearchAgain = True
                Else
                    SearchAgain = False
                End If

            End While
        End With


    End Sub

    ''' <summary>
    ''' Colors every hyperlink by selecting its range and setting color and underline: blue when
    ''' Highlight is set, black otherwise. The user's selection is saved at the start and restored
    ''' after each link, so the caret ends where it was.
    ''' </summary>
    Private Sub HighlightHyperlinks(ByVal tx As TXTextControl.TextControl, ByVal Highlight As Boolean)
        'used to save the current selection and reset it
        Dim selStart As Integer = tx.Selection.Start
        Dim selLength As Integer = tx.Selection.Length

        Dim hyperlink As TXTextControl.HypertextLink
        For Each hyperlink In tx.HypertextLinks
            tx.Selection.Start = hyperlink.Start - 1
            tx.Selection.Length = hyperlink.Length
            If Highlight Then
                tx.Selection.ForeColor = Color.Blue
                tx.Selection.Underline = CType(16912, TXTextControl.FontUnderlineStyle)
            Else
                tx.Selection.ForeColor = Color.Black
                tx.Selection.Underline = CType(20992, TXTextControl.FontUnderlineStyle)
            End If

            tx.Selection.Start = selStart
            tx.Selection.Length = selLength
        Next hyperlink
    End Sub
    ''' <summary>
    ''' Unlocks the LEADTOOLS features used here, starts the codec engine and creates Codecs.
    ''' LeadInited is set afterwards, and every LEAD_ method checks it and calls this first, so the
    ''' unlock sequence runs once unless LeadInited is reset.
    ''' </summary>
    Sub InitLEADs()
        RasterSupport.Unlock(CType(22, RasterSupportType), "<LEAD_UNLOCK_KEY>")
        RasterSupport.Unlock(CType(26, RasterSupportType), "")
        RasterSupport.Unlock(CType(32, RasterSupportType), "")
        RasterSupport.Unlock(CType(33, RasterSupportType), "")
        RasterSupport.Unlock(CType(7, RasterSupportType), "")
        RasterSupport.Unlock(CType(29, RasterSupportType), "")
        RasterSupport.Unlock(CType(20, RasterSupportType), "")
        RasterSupport.Unlock(CType(21, RasterSupportType), "")
        RasterSupport.Unlock(CType(10, RasterSupportType), "")
        RasterSupport.Unlock(CType(11, RasterSupportType), "")
        RasterSupport.Unlock(CType(27, RasterSupportType), "")
        RasterSupport.Unlock(CType(28, RasterSupportType), "")
        RasterSupport.Unlock(CType(17, RasterSupportType), "")
        RasterSupport.Unlock(CType(14, RasterSupportType), "")
        RasterSupport.Unlock(CType(15, RasterSupportType), "")
        RasterSupport.Unlock(CType(0, RasterSupportType), "")
        RasterSupport.Unlock(CType(16, RasterSupportType), "")
        RasterSupport.Unlock(CType(24, RasterSupportType), "")
        RasterSupport.Unlock(CType(13, RasterSupportType), "")
        RasterSupport.Unlock(CType(31, RasterSupportType), "")
        RasterSupport.Unlock(CType(22, RasterSupportType), "")
        RasterSupport.Unlock(CType(4, RasterSupportType), "")
        RasterSupport.Unlock(CType(6, RasterSupportType), "")
        RasterSupport.Unlock(CType(30, RasterSupportType), "")
        RasterSupport.Unlock(CType(36, RasterSupportType), "")
        RasterSupport.Unlock(CType(3, RasterSupportType), "")
        RasterSupport.Unlock(CType(23, RasterSupportType), "")
        RasterSupport.Unlock(CType(19, RasterSupportType), "")
        RasterSupport.Unlock(CType(25, RasterSupportType), "")
        RasterSupport.Unlock(CType(35, RasterSupportType), "")
        RasterSupport.Unlock(CType(34, RasterSupportType), "")
        RasterSupport.Unlock(CType(18, RasterSupportType), "")
        RasterSupport.Unlock(CType(5, RasterSupportType), "")
        RasterCodecs.Startup()
        LeadInited = True
        Codecs = New RasterCodecs

    End Sub
    ''' <summary>
    ''' Disposes the current image and codec object without setting them to Nothing. Every caller
    ''' immediately creates a new RasterCodecs and sets img to Nothing.
    ''' </summary>
    Private Sub LEAD_Freigeben()
        If img IsNot Nothing Then img.Dispose()
        If Codecs IsNot Nothing Then Codecs.Dispose()
    End Sub
    ''' <summary>
    ''' Returns a resized copy of an image file, or Nothing when the file is missing or resizing
    ''' fails. LEAD_ResizeImage_SaveJPG writes to a unique .png file in SessionTemp, so Qualitaet, a
    ''' JPEG setting, has no effect here. The loaded picture is cloned before the PictureBox is
    ''' disposed, so the result does not depend on the PictureBox. The temporary file is then
    ''' deleted.
    ''' </summary>
    Public Function ResizeImage_Durch_Lead(ByVal Filename As String, ByVal Breite As Integer, _
                                           ByVal Hoehe As Integer, Optional ByVal Qualitaet As Integer = 14, _
                                           Optional ByVal NurVerkleinern As Boolean = True, _
                                           Optional ByVal SchwarzAufehellen As Boolean = False) As Drawing.Image

        ResizeImage_Durch_Lead = Nothing
        If IO.File.Exists(Filename) Then

            Dim TempTarget As String = SessionTemp & Guid.NewGuid.ToString & ".png"

            If LEAD_ResizeImage_SaveJPG(Filename, TempTarget, Breite, Hoehe, Qualitaet, NurVerkleinern, SchwarzAufehellen) Then
                Dim PB As New PictureBox
                PB.Load(TempTarget)
                ResizeImage_Durch_Lead = PB.Image.Clone
                PB.Dispose()
                IO.File.Delete(TempTarget)
            End If
        End If

    End Function
    ''' <summary>
    ''' Produces an image of exactly Breite x Hoehe. The source is resized to fit, with enlarging
    ''' allowed and black brightening on, and centered on a 32-bit canvas filled with
    ''' Hintergrundfarbe. With a non-transparent brush, every near-black pixel (R, G and B below 15)
    ''' is then painted with the background. The result goes to a temporary PNG, then to
    ''' DestinationFile as JPEG when it ends in .jpg, otherwise as a PNG copy.
    ''' </summary>
    Sub LEAD_Bild_Fixe_Groesse(ByVal SourceFile As String, ByVal DestinationFile As String, _
                               ByVal Breite As Integer, ByVal Hoehe As Integer, _
                               ByVal Hintergrundfarbe As System.Drawing.Brush, _
                               Optional ByVal Qualitaet As Integer = 15)
        'Filehandlings
        Dim TempTarget As String = SessionTemp & Guid.NewGuid.ToString & ".png"

        Dim lBM As System.Drawing.Image
        lBM = ResizeImage_Durch_Lead(SourceFile, Breite, Hoehe, Qualitaet, False, True)
        If lBM Is Nothing Then Exit Sub
        Dim bm As New Bitmap(lBM)

        Dim hchange As Integer = bm.PhysicalDimension.Width
        Dim vchange As Integer = bm.PhysicalDimension.Height

        Dim ChangedBitmap As New Bitmap(Breite, Hoehe, Imaging.PixelFormat.Format32bppArgb)
        Dim BMgraphix As Graphics = Graphics.FromImage(ChangedBitmap)

        If Hintergrundfarbe IsNot Brushes.Transparent Then BMgraphix.FillRectangle(Hintergrundfarbe, 0, 0, Breite, Hoehe)
        ' Centering offsets are half the free space on each axis. A 150x100 image on a 200x100
        ' canvas is drawn at (25, 0).
        Dim hTolValue As Integer = (Breite - hchange) / 2
        Dim vTolValue As Integer = (Hoehe - vchange) / 2
        BMgraphix.DrawImage(lBM, hTolValue, vTolValue, hchange, vchange)
        If Hintergrundfarbe IsNot Brushes.Transparent Then
            ' This loop reads pixels after the image was drawn, so near-black pixels inside the
            ' picture itself get the background color too, not only the empty margins.
            For x As Integer = 0 To ChangedBitmap.Width - 1
                For y As Integer = 0 To ChangedBitmap.Height - 1
                    Dim Pxc As Color = ChangedBitmap.GetPixel(x, y)
                    If Pxc.R < 15 And ChangedBitmap.GetPixel(x, y).G < 15 And ChangedBitmap.GetPixel(x, y).B < 15 Then BMgraphix.FillRectangle(Hintergrundfarbe, x, y, 1, 1)
                Next y
            Next x
        End If

        ChangedBitmap.Save(TempTarget, System.Drawing.Imaging.ImageFormat.Png)

        BMgraphix.Dispose()
        bm.Dispose()
        ChangedBitmap.Dispose()
        lBM.Dispose()

        If LCase(Right(DestinationFile, 4)) = ".jpg" Then
            LEAD_SaveJPG(TempTarget, DestinationFile, Qualitaet)
        Else
            Try
                IO.File.Copy(TempTarget, DestinationFile, True)
            Catch ex As Exception
            End Try
        End If
        Try
            IO.File.Delete(TempTarget)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Berechnet die benötigte Prozentangabe für das Scale: Setzt voraus, dass nur soviel Platz auf der Seite ist
    ''' </summary>
    Function LEAD_getScaleMode(ByVal SourceFile As String, ByVal MaxWidth_cm As Double, ByVal MaxHeight_cm As Double) As Integer
        ' The size in cm is pixels / DPI * 2.54, and the smaller of the two axis percentages wins.
        ' Example: 3000 px at 300 DPI is 25.4 cm; with 16 cm allowed, 16 / 25.4 * 100 = 62.99,
        ' stored in an Integer as 63. The result is 100 when the file is missing, a limit is not
        ' positive, loading fails or the image already fits, so it never scales up.
        Dim ScaleInProz As Integer = 100

        If AllowULog Then AddToUserActionLog("LEAD Bildinfos, Scalemode errechnen", SourceFile & ", " & Format(MaxWidth_cm, "") & "x" & Format(MaxHeight_cm, ""))
        If Not LeadInited Then InitLEADs()
        LEAD_Freigeben() : Codecs = New RasterCodecs : img = Nothing
        If GBFF.FileExist(SourceFile) Then
            If MaxWidth_cm > 0 And MaxHeight_cm > 0 Then
                Try
                    img = Codecs.Load(SourceFile)
                Catch ex As Exception
                    If AllowULog Then AddToUserActionLog("FEHLER LEAD-Bild laden: " & ex.Message & " -> " & SourceFile)
                End Try
                If img IsNot Nothing Then
                    With img
                        Dim WidthCm As Double = .Width / .XResolution * 2.54
                        Dim HeightCm As Double = .Height / .YResolution * 2.54
                        Dim ProzUseW As Integer = 100
                        Dim ProzUseH As Integer = 100
                        If WidthCm > MaxWidth_cm Then ProzUseW = MaxWidth_cm / WidthCm * 100
                        If HeightCm > MaxHeight_cm Then ProzUseH = MaxHeight_cm / HeightCm * 100
                        If ProzUseW < 100 Or ProzUseH < 100 Then
                            If ProzUseW < ProzUseH Then
                                ScaleInProz = ProzUseW
                            Else
                                ScaleInProz = ProzUseH
                            End If
                        End If
                    End With
                End If
            End If
        End If

        Return ScaleInProz
    End Function
    ''' <summary>
    ''' Loads SourceFile, optionally brightens pure black, resizes with bicubic sampling and saves
    ''' the result. A .jpg target is saved as JPEG; any other target is saved as PNG, and an
    ''' extension other than .jpg or .png gets .png appended, so x.bmp becomes x.bmp.png. Returns
    ''' whether the final destination file exists. Nothing is saved when the file is missing, Width
    ''' or Height is not positive, loading fails or the computed size is zero.
    ''' </summary>
    Function LEAD_ResizeImage_SaveJPG(ByVal SourceFile As String, ByVal DestinationFile As String, _
                                      ByVal Width As Integer, ByVal Height As Integer, _
                                      Optional ByVal JPGEQuality As Integer = 8, _
                                      Optional ByVal NurVerkleinern As Boolean = True, _
                                      Optional ByVal ReinSchwarzAufhellen As Boolean = False) As Boolean

        If AllowULog Then AddToUserActionLog("LEAD Bildgröße anpassen", SourceFile & ", " & DestinationFile)
        GBFF.MakeDir(GBFF.FolderNameFromFilename(DestinationFile))
        If Not LeadInited Then InitLEADs()
        LEAD_Freigeben() : Codecs = New RasterCodecs : img = Nothing

        Dim geklappt As Boolean = False

        If GBFF.FileExist(SourceFile) Then
            If Width > 0 And Height > 0 Then
                Try
                    img = Codecs.Load(SourceFile)
                Catch ex As Exception
                End Try
                If img IsNot Nothing Then
                    If ReinSchwarzAufhellen Then
                        Dim ColorReplace As New Leadtools.ImageProcessing.Color.ColorReplaceCommand()

                        ColorReplace.Colors = New Leadtools.ImageProcessing.Color.ColorReplaceCommandColor() _
                            {New Leadtools.ImageProcessing.Color.ColorReplaceCommandColor()}
                        ColorReplace.Colors(0).Color = New RasterColor(0, 0, 0)
                        ColorReplace.Colors(0).Fuzziness = 750

                        ' Reference color hue
                        ColorReplace.Hue = 9000
                        ' Reference color saturation
                        ColorReplace.Saturation = 75
                        ' Brightness increase
                        ColorReplace.Brightness = 50

                        ColorReplace.Run(img)
                    End If
                    Dim Sizecmd As New Leadtools.ImageProcessing.SizeCommand()

                    Sizecmd.Flags = Leadtools.RasterSizeFlags.Bicubic

                    ' Size the image 
                    Dim TmpWidth As Integer
                    Dim TmpHeight As Integer
                    ' With NurVerkleinern, an image that already fits keeps its size. Otherwise
                    ' the longer side is fitted first: landscape or square sets the width,
                    ' portrait sets the height, and the other side follows the aspect ratio,
                    ' rounded when stored. Example: 4000x3000 into 800x800 gives 800x600, and
                    ' 3000x4000 into 800x400 gives 300x400.
                    If NurVerkleinern And img.Width <= Width And img.Height <= Height Then
                        TmpWidth = img.Width
                        TmpHeight = img.Height
                    ElseIf img.Width >= img.Height Then
                        TmpWidth = Width
                        Try
                            TmpHeight = img.Height * Width / img.Width
                        Catch ex As Exception
                        End Try
                    Else
                        TmpHeight = Height
                        Try
                            TmpWidth = img.Width * Height / img.Height
                        Catch ex As Exception
                        End Try
                    End If
                    ' Second pass for boxes of a different shape: a side that still exceeds its
                    ' limit is capped and the other side is recomputed. Example: 2000x500 into
                    ' 800x100 first gives 800x200, then the height cap gives 400x100. With
                    ' NurVerkleinern False, the first pass has already enlarged small images; this
                    ' pass only caps.
                    If TmpWidth > Width Or TmpHeight > Height Or Not NurVerkleinern Then
                        If TmpWidth > Width Then
                            TmpWidth = Width
                            Try
                                TmpHeight = img.Height * Width / img.Width
                            Catch ex As Exception
                            End Try
                        End If
                        If TmpHeight > Height Then
                            TmpHeight = Height
                            Try
                                TmpWidth = img.Width * Height / img.Height
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    Sizecmd.Width = TmpWidth
                    Sizecmd.Height = TmpHeight

                    ' A zero size skips resizing; geklappt stays False and nothing is saved.
                    If Sizecmd.Width > 0 And Sizecmd.Height > 0 Then
                        Sizecmd.Run(img)
                        geklappt = True
                    End If
                End If
            End If
        End If


        If geklappt Then
            ' The JPEG and PNG options are set on the codec's shared save options before Save,
            ' with the JPEG quality taken from JPGEQuality.
            Dim jpegSaveOptions As Leadtools.Codecs.CodecsJpegSaveOptions = Codecs.Options.Jpeg.Save
            jpegSaveOptions.Passes = 0
            jpegSaveOptions.QualityFactor = JPGEQuality


            Dim PngSaveOptions As Leadtools.Codecs.CodecsPngSaveOptions = Codecs.Options.Png.Save
            PngSaveOptions.QualityFactor = 9
            If LCase(Right(DestinationFile, 4)) <> ".jpg" And _
           LCase(Right(DestinationFile, 4)) <> ".png" Then DestinationFile &= ".png"
            GBFF.MakeDir(GBFF.FolderNameFromFilename(DestinationFile))
            If LCase(Right(DestinationFile, 4)) = ".jpg" Then
                Try
                    Codecs.Save(img, DestinationFile, RasterImageFormat.Jpeg, 24, 1, 1, 1, CodecsSavePageMode.Overwrite)
                Catch ex As Exception

                End Try

            Else
                Try
                    Codecs.Save(img, DestinationFile, RasterImageFormat.Png, 24, 1, 1, 1, CodecsSavePageMode.Overwrite)
                Catch ex As Exception

                End Try

            End If
        End If

        Return GBFF.FileExist(DestinationFile)
    End Function
    ''' <summary>
    ''' Returns basic image data as "width¦height¦x-resolution¦", for example 1024¦768¦96¦ for a
    ''' 1024x768 picture at 96 DPI. It returns "¦¦¦" when the information cannot be read and "" when
    ''' the file does not exist. It also writes a JPEG thumbnail that fits a ThumbSize square. There
    ''' is no shrink-only check, so a 100x50 image with ThumbSize 200 becomes 200x100.
    ''' </summary>
    Function LEAD_getImgInfo_and_Thumb(ByVal SourceFile As String, ByVal DestThumbFile As String, ByVal ThumbSize As Integer) As String
        LEAD_getImgInfo_and_Thumb = ""
        If Not LeadInited Then InitLEADs()
        LEAD_Freigeben() : Codecs = New RasterCodecs : img = Nothing

        Dim geklappt As Boolean = False

        If IO.File.Exists(SourceFile) Then
            Dim InfoImg As Leadtools.Codecs.CodecsImageInfo = Nothing

            Try
                InfoImg = Codecs.GetInformation(SourceFile, True)
                LEAD_getImgInfo_and_Thumb = Format(InfoImg.Width, "###########0") & "¦" & _
                    Format(InfoImg.Height, "###########0") & "¦" & _
                    Format(InfoImg.XResolution, "###########0") & "¦"
            Catch ex As Exception
                LEAD_getImgInfo_and_Thumb = "¦¦¦"
            End Try

            ' The thumbnail is only attempted when reading the information succeeded. A failed
            ' load then leaves no thumbnail but keeps the info string already set.
            If InfoImg IsNot Nothing Then

                Try
                    img = Codecs.Load(SourceFile)
                Catch ex As Exception
                End Try
                If img IsNot Nothing Then

                    Dim Width As Integer = ThumbSize
                    Dim Height As Integer = ThumbSize

                    Dim Sizecmd As New Leadtools.ImageProcessing.SizeCommand()

                    Sizecmd.Flags = Leadtools.RasterSizeFlags.Bicubic

                    ' Size the image 
                    Dim TmpWidth As Integer
                    Dim TmpHeight As Integer
                    If img.Width >= img.Height Then
                        TmpWidth = Width
                        Try
                            TmpHeight = img.Height * Width / img.Width
                        Catch ex As Exception
                        End Try
                    Else
                        TmpHeight = Height
                        Try
                            TmpWidth = img.Width * Height / img.Height
                        Catch ex As Exception
                        End Try
                    End If
                    If TmpWidth > Width Or TmpHeight > Height Then
                        If TmpWidth > Width Then
                            TmpWidth = Width
                            Try
                                TmpHeight = img.Height * Width / img.Width
                            Catch ex As Exception
                            End Try
                        End If
                        If TmpHeight > Height Then
                            TmpHeight = Height
                            Try
                                TmpWidth = img.Width * Height / img.Height
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    Sizecmd.Width = TmpWidth
                    Sizecmd.Height = TmpHeight

                    If Sizecmd.Width > 0 And Sizecmd.Height > 0 Then
                        Sizecmd.Run(img)
                        geklappt = True
                    End If


                    ' Thumbnails always use JPEG with quality factor 30, whatever extension
                    ' DestThumbFile has. Save is tried even when the resize step did not run.
                    Dim jpegSaveOptions As Leadtools.Codecs.CodecsJpegSaveOptions = Codecs.Options.Jpeg.Save
                    jpegSaveOptions.Passes = 0
                    jpegSaveOptions.QualityFactor = 30
                    jpegSaveOptions.SaveOldJtif = False

                    Try
                        Codecs.Save(img, DestThumbFile, RasterImageFormat.Jpeg, 24, 1, 1, 1, CodecsSavePageMode.Overwrite)
                    Catch ex As Exception
                    End Try

                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Converts any image LEADTOOLS can load into a 24-bit JPEG with the given quality. A
    ''' destination not ending in .jpg gets .jpg appended, so x.jpeg becomes x.jpeg.jpg. Load and
    ''' save errors are ignored, and the result is whether the final destination file exists.
    ''' </summary>
    Function LEAD_SaveJPG(ByVal SourceFile As String, ByVal DestinationFile As String, Optional ByVal JPGEQuality As Integer = 8) As Boolean

        If AllowULog Then AddToUserActionLog("LEAD als JPEG speichern", SourceFile & ", " & DestinationFile)
        If Not LeadInited Then InitLEADs()
        LEAD_Freigeben() : Codecs = New RasterCodecs : img = Nothing

        Dim geklappt As Boolean = False

        If GBFF.FileExist(SourceFile) Then
            Try
                img = Codecs.Load(SourceFile)
            Catch ex As Exception
            End Try
            If img IsNot Nothing Then
                Dim jpegSaveOptions As Leadtools.Codecs.CodecsJpegSaveOptions = Codecs.Options.Jpeg.Save
                jpegSaveOptions.Passes = 0
                jpegSaveOptions.QualityFactor = JPGEQuality

                If LCase(Right(DestinationFile, 4)) <> ".jpg" Then DestinationFile &= ".jpg"
                GBFF.MakeDir(GBFF.FolderNameFromFilename(DestinationFile))
                Try
                    Codecs.Save(img, DestinationFile, RasterImageFormat.Jpeg, 24, 1, 1, 1, CodecsSavePageMode.Overwrite)
                Catch ex As Exception
                End Try
            End If
        End If


        Return GBFF.FileExist(DestinationFile)
    End Function
    ''' <summary>
    ''' Network seat check on the UNC table. Rows whose LastContact serial is more than 90 below
    ''' today's are deleted and the rest are counted. This computer is looked up by its encrypted
    ''' and escaped name, the same form the insert uses. Exactly one matching row means registered,
    ''' and its LastContact is refreshed. Otherwise the computer is added while the count is at most
    ''' ProductSetting.NetworkLizenz. Above that, the Start form is hidden, a message (LangTxt
    ''' 1466-1468) shows the count, and the application ends.
    ''' </summary>
    Function NetzwerkCheck_ZugriffComputer() As Double

        'Alle Computer, die älter als 3 monate sind löschen:

        Dim ACCConn As New OleDbConnection(oConn.ConnectionString)
        Dim AccComm As New OleDbCommand
        AccComm.Connection = ACCConn
        ACCConn.Open()
        AccComm.CommandText = "DELETE FROM UNC WHERE LastContact<" & _
                                Format(GBFunc.DateToSerial(Now) - 90, "")
        AccComm.ExecuteNonQuery()
        AccComm.CommandText = "SELECT COUNT(COMPUTER) FROM UNC"
        Dim UNCP As OleDbDataReader = AccComm.ExecuteReader
        UNCP.Read()
        ' This count includes this computer only if it was already registered; a successful insert
        ' later increases the returned value by one.
        NetzwerkCheck_ZugriffComputer = UNCP(0)
        UNCP.Close()

        AccComm.CommandText = "SELECT COUNT(Computer) FROM UNC WHERE Computer=?"
        AccComm.Parameters.AddWithValue("?", GBDB.Remove_Sonderzeichen(GBFF.EncryptString128Bit(My.Computer.Name, "<UNC_ENCRYPTION_KEY>", False), True, 0, False))

        UNCP = AccComm.ExecuteReader
        UNCP.Read()
        Dim hatLizenz As Boolean = False
        If Val(UNCP(0)) = 1 Then hatLizenz = True

        UNCP.Close()

        If Not hatLizenz Then
            If NetzwerkCheck_ZugriffComputer <= ProductSetting.NetworkLizenz Then
                AccComm.CommandText = "INSERT INTO UNC (Computer, LastContact) VALUES (?, " & Format(GBFunc.DateToSerial(Now), "") & ")"
                AccComm.ExecuteNonQuery()
                NetzwerkCheck_ZugriffComputer += 1
            Else

                If Start.IsHandleCreated Then Start.Hide()
                ACCConn.Close()
                Dim gbr As MsgBoxResult = GBFunc.GBmsg(LangTxt(1466) & " " & Format(NetzwerkCheck_ZugriffComputer, "") & " " & LangTxt(1467), LangTxt(1468), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, True)

                End
            End If
        Else
            AccComm.CommandText = "UPDATE UNC SET LastContact=" & Format(GBFunc.DateToSerial(Now), "") & _
                                    " WHERE Computer=?"
            AccComm.ExecuteNonQuery()
        End If

        UNCP.Close()
        ACCConn.Close()

    End Function

    ''' <summary>
    ''' Starts the help viewer GBHS.exe from the common program folder with this language's
    ''' RenleLor.gbhs file, adding /file:StartSeite when a start page is given. If the viewer is
    ''' missing, a message is shown (LangTxt 1506/1507). If only the help file is missing, nothing
    ''' happens.
    ''' </summary>
    Sub HilfeOeffnen(Optional ByVal StartSeite As String = "")

        Dim HelpF As String = Folders.GBCommonPfad & "DordaVia Help System\GBHS.exe"
        If GBFF.FileExist(HelpF) Then
            If GBFF.FileExist(Arbeitspfad & LangString & "\RenleLor.gbhs") Then
                ' Der Programmpfad ohne Anführungszeichen: die setzt Process.Start selbst (unter Mono fände es ihn sonst nicht).
                Dim HlpFL As String = """" & Arbeitspfad & LangString & "\RenleLor.gbhs" & """"
                If StartSeite = "" Then
                    Process.Start(HelpF, HlpFL)
                Else
                    Process.Start(HelpF, HlpFL & " /file:" & StartSeite)
                End If
            End If
        Else
            Dim gba As MsgBoxResult = GBFunc.GBmsg(LangTxt(1506), LangTxt(1507), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 0, False)
        End If
    End Sub

    Sub zuAktionenLogHinzu(ByVal Aktion As BenAkt, Optional ByVal Mehr1_250 As String = "", Optional ByVal Mehr2_Memo As String = "")

    End Sub
    ''' <summary>
    ''' Copies the license data from the HKLM registry value named by WC(3) into the database. The
    ''' data is written to a unique temporary .bin file. The Setting.Lic row is deleted and
    ''' re-inserted empty, so exactly one such row exists. The file is then stored into its sImg
    ''' column and deleted.
    ''' </summary>
    Sub SaveLicInDB()
        Dim LizDaten As String = GBReg.ReadString(HKey.HKLM, RegKey, WC(3), "")
        Dim LizF As String = SessionTemp & Guid.NewGuid.ToString & ".bin"
        GBFF.DeleteFile(LizF, False, False)
        GBFF.CreateFile(LizF, LizDaten, False)

        GBDB.Execute("DELETE FROM Settings WHERE Entry='Setting.Lic'")
        GBDB.Execute("INSERT INTO Settings (Entry, sVal, sImg) VALUES ('Setting.Lic', '', '')")
        GBDB.InsertFile(LizF, "Settings", "sImg", "Entry='Setting.Lic'")

        GBFF.DeleteFile(LizF, False, False)


    End Sub
    ''' <summary>
    ''' Checks whether two texts contain the same characters in another order. Both are trimmed and
    ''' lower-cased, and equal texts give True. Then é and è become e, " und " and " and " become "
    ''' &amp; ", and GBFunc.AllowedChars filters both with the listed set; equal results give True.
    ''' Different lengths give False. Otherwise the single characters are sorted and compared one by
    ''' one. Example: "Amor" and "Roma" both sort to a, m, o, r, so the result is True.
    ''' </summary>
    Function AnagrammMoeglich(ByVal Text1 As String, ByVal Text2 As String) As Boolean
        'Berechnen, ob die Texte Anagramme sind
        AnagrammMoeglich = False
        Dim T1 As String = Trim(LCase(Text1))
        Dim T2 As String = Trim(LCase(Text2))
        If T1 = T2 Then
            AnagrammMoeglich = True
            Exit Function
        End If

        T1 = Replace(T1, "é", "e")
        T1 = Replace(T1, "è", "e")

        T2 = Replace(T2, "é", "e")
        T2 = Replace(T2, "è", "e")

        T1 = Replace(T1, " und ", " & ")
        T1 = Replace(T1, " and ", " & ")
        T2 = Replace(T2, " und ", " & ")
        T2 = Replace(T2, " and ", " & ")

        T1 = GBFunc.AllowedChars(LCase(T1), "qwertzuiopüasdfghjklöäyxcvbnmß1234567890&")
        T2 = GBFunc.AllowedChars(LCase(T2), "qwertzuiopüasdfghjklöäyxcvbnmß1234567890&")

        If T1 = T2 Then
            AnagrammMoeglich = True
            Exit Function
        End If

        If Len(T1) <> Len(T2) Then Exit Function
        Dim AlleBuchstT1 As New ArrayList
        Dim AlleBuchstT2 As New ArrayList
        Dim i As Integer = 0
        For i = 1 To Len(T1)
            AlleBuchstT1.Add(Mid(T1, i, 1))
        Next
        For i = 1 To Len(T2)
            AlleBuchstT2.Add(Mid(T2, i, 1))
        Next
        AlleBuchstT1.Sort()
        AlleBuchstT2.Sort()
        AnagrammMoeglich = True
        For i = 0 To AlleBuchstT1.Count - 1
            If AlleBuchstT1(i) <> AlleBuchstT2(i) Then
                AnagrammMoeglich = False
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Three independent connection and reader pairs (m, i, a). Each query method closes only its
    ''' own connection before running, so a reader on one pair stays usable while another pair runs
    ''' a query. WithEvents wires up the StateChange handlers below.
    ''' </summary>
    Private WithEvents mConn As New OleDbConnection
    Dim mDBr As OleDbDataReader
    Private WithEvents iConn As New OleDbConnection
    Dim iDBr As OleDbDataReader
    Private WithEvents aConn As New OleDbConnection
    Dim aDBr As OleDbDataReader
    ''' <summary>
    ''' Replaces all three connections with new ones on oConnConStr. Because the fields are
    ''' WithEvents, the StateChange handlers move to the new objects.
    ''' </summary>
    Sub Setze_mConn()
        mConn = New OleDbConnection(oConnConStr)
        iConn = New OleDbConnection(oConnConStr)
        aConn = New OleDbConnection(oConnConStr)
    End Sub
    ''' <summary>
    ''' Each connection disposes itself as soon as it reaches Closed, including the Close at the
    ''' start of every query method. Those methods set ConnectionString again when it is empty
    ''' before they open the connection.
    ''' </summary>
    Private Sub aConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles aConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then aConn.Dispose()
    End Sub
    Private Sub iConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles iConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then iConn.Dispose()
    End Sub
    Private Sub mConn_StateChange(ByVal sender As Object, ByVal e As System.Data.StateChangeEventArgs) Handles mConn.StateChange
        If e.CurrentState = ConnectionState.Closed Then mConn.Dispose()
    End Sub
    ''' <summary>
    ''' Runs a query on mConn and leaves the reader open in mDBr for getDBText and getDBZahl.
    ''' Closing mConn first ends any earlier mDBr. Returns True when the reader was created; errors
    ''' are logged to Errors.log when enabled. The connection stays open until the next call on
    ''' mConn.
    ''' </summary>
    Private Function QueryDB(ByVal QueryString As String) As Boolean
        QueryDB = False
        If AllowULog Then WP.AddToUserActionLog("DB-Query", QueryString)

        Try : mConn.Close() : Catch ex As Exception : End Try
        If mConn.ConnectionString = "" Then mConn.ConnectionString = oConnConStr
        Dim Comm As New OleDbCommand(QueryString, mConn)
        Try
            mConn.Open()
            mDBr = Comm.ExecuteReader
            QueryDB = True
        Catch ex As Exception
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Query Error", Err.Description, QueryString)
        End Try


    End Function
    ''' <summary>
    ''' Same connection handling as QueryDB, but it runs a non-query and closes mConn right after,
    ''' which also ends any open mDBr.
    ''' </summary>
    Private Function Execute(ByVal Command As String) As Boolean
        If AllowULog Then WP.AddToUserActionLog("DB-Execute", Command)
        Try : mConn.Close() : Catch ex As Exception : End Try
        If mConn.ConnectionString = "" Then mConn.ConnectionString = oConnConStr

        Dim Comm As New OleDbCommand(Command, mConn)
        Try
            mConn.Open()
            Comm.ExecuteNonQuery()
            mConn.Close()
            Execute = True
        Catch ex As Exception
            Execute = False
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Execute Error", Err.Description, Command)
        End Try
    End Function
    ''' <summary>
    ''' Reads a column of mDBr's current row, and any error gives "". Tabs are only replaced when
    ''' SonderzeichenWiederherstellen is also True, because that check encloses the tab replacement.
    ''' </summary>
    Private Function getDBText(ByVal Spaltenname As String, _
                         Optional ByVal SonderzeichenWiederherstellen As Boolean = True, _
                         Optional ByVal TabsEntfernen As Boolean = False) As String
        getDBText = ""
        Try
            getDBText = mDBr.GetString(mDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                getDBText = Restore_Sonderzeichen(getDBText)
                If TabsEntfernen Then getDBText = Replace(getDBText, vbTab, " ")
            End If
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Returns the column as Double, or DefaultValue on NULL, an unknown column or a non-numeric
    ''' value.
    ''' </summary>
    Private Function getDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        getDBZahl = DefaultValue
        Try : getDBZahl = mDBr.GetValue(mDBr.GetOrdinal(Spaltenname)) : Catch ex As Exception : getDBZahl = DefaultValue : End Try
    End Function
    ''' <summary>
    ''' Same as QueryDB but on iConn and iDBr, so it can run while an mDBr reader is still being
    ''' read.
    ''' </summary>
    Private Function iQueryDB(ByVal QueryString As String) As Boolean
        iQueryDB = False
        If AllowULog Then WP.AddToUserActionLog("DB-Query", QueryString)

        Try : iConn.Close() : Catch ex As Exception : End Try
        If iConn.ConnectionString = "" Then iConn.ConnectionString = oConnConStr
        Dim Comm As New OleDbCommand(QueryString, iConn)
        Try
            iConn.Open()
            iDBr = Comm.ExecuteReader
            iQueryDB = True
        Catch ex As Exception
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Query Error", Err.Description, QueryString)
        End Try
    End Function
    ''' <summary>
    ''' Same as Execute but on iConn; closing iConn also ends any open iDBr.
    ''' </summary>
    Private Function iExecute(ByVal Command As String) As Boolean
        If AllowULog Then WP.AddToUserActionLog("DB-Execute", Command)
        Try : iConn.Close() : Catch ex As Exception : End Try
        If iConn.ConnectionString = "" Then iConn.ConnectionString = oConnConStr
        Dim Comm As New OleDbCommand(Command, iConn)
        Try
            iConn.Open()
            Comm.ExecuteNonQuery()
            iConn.Close()
            iExecute = True
        Catch ex As Exception
            iExecute = False
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Execute Error", Err.Description, Command)
        End Try
    End Function
    Private Function igetDBText(ByVal Spaltenname As String, _
                         Optional ByVal SonderzeichenWiederherstellen As Boolean = True, _
                         Optional ByVal TabsEntfernen As Boolean = False) As String
        igetDBText = ""
        Try
            igetDBText = iDBr.GetString(iDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                igetDBText = Restore_Sonderzeichen(igetDBText)
                If TabsEntfernen Then igetDBText = Replace(igetDBText, vbTab, " ")
            End If
        Catch ex As Exception
        End Try

    End Function
    Private Function igetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        igetDBZahl = DefaultValue
        Try : igetDBZahl = iDBr.GetValue(iDBr.GetOrdinal(Spaltenname)) : Catch ex As Exception : igetDBZahl = DefaultValue : End Try
    End Function


    ''' <summary>
    ''' Same as QueryDB on the third pair, aConn and aDBr.
    ''' </summary>
    Private Function aQueryDB(ByVal QueryString As String) As Boolean
        aQueryDB = False
        If AllowULog Then WP.AddToUserActionLog("DB-Query", QueryString)
        Try : aConn.Close() : Catch ex As Exception : End Try
        If aConn.ConnectionString = "" Then aConn.ConnectionString = oConnConStr
        Dim Comm As New OleDbCommand(QueryString, aConn)
        Try
            aConn.Open()
            aDBr = Comm.ExecuteReader
            aQueryDB = True
        Catch ex As Exception
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Query Error", Err.Description, QueryString)
        End Try
    End Function
    ''' <summary>
    ''' Same as Execute on aConn; closing aConn also ends any open aDBr.
    ''' </summary>
    Private Function aExecute(ByVal Command As String) As Boolean
        If AllowULog Then WP.AddToUserActionLog("DB-Execute", Command)
        Try : aConn.Close() : Catch ex As Exception : End Try
        If aConn.ConnectionString = "" Then aConn.ConnectionString = oConnConStr
        Dim Comm As New OleDbCommand(Command, aConn)
        Try
            aConn.Open()
            Comm.ExecuteNonQuery()
            aConn.Close()
            aExecute = True
        Catch ex As Exception
            aExecute = False
            If GlobalSettings.WriteSessionErrorLog Then WP.AddToErrorLog("DB-Execute Error", Err.Description, Command)
        End Try
    End Function
    Private Function agetDBText(ByVal Spaltenname As String, _
                         Optional ByVal SonderzeichenWiederherstellen As Boolean = True, _
                         Optional ByVal TabsEntfernen As Boolean = False) As String
        agetDBText = ""
        Try
            agetDBText = aDBr.GetString(aDBr.GetOrdinal(Spaltenname))
            If SonderzeichenWiederherstellen Then
                agetDBText = Restore_Sonderzeichen(agetDBText)
                If TabsEntfernen Then agetDBText = Replace(agetDBText, vbTab, " ")
            End If
        Catch ex As Exception
        End Try

    End Function
    Private Function agetDBZahl(ByVal Spaltenname As String, Optional ByVal DefaultValue As Double = 0) As Double
        agetDBZahl = DefaultValue
        Try : agetDBZahl = aDBr.GetValue(aDBr.GetOrdinal(Spaltenname)) : Catch ex As Exception : agetDBZahl = DefaultValue : End Try
    End Function

    ''' <summary>
    ''' Escapes characters as "&lt;#code&gt;" tokens for storage. Normal mode walks codes 0 to 255
    ''' and replaces control characters 0-31, the characters " ' * , [ ] and codes 127, 129, 141,
    ''' 143, 144 and 157; for example O'Neil becomes O&lt;#39&gt;Neil. Code 171 becomes
    ''' &lt;#13&gt;&lt;#10&gt; only when WP41Importer is set. NurFehlerAbfangen escapes only NUL and
    ''' the apostrophe. Without LeerzeichenErhalten, spaces become &lt;#32&gt;.
    ''' Restore_Sonderzeichen reverses the tokens.
    ''' </summary>
    Private Function Remove_Sonderzeichen(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, _
                                       Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Remove_Sonderzeichen = Text
        Dim i As Double
        If Not NurFehlerAbfangen Then
            For i = 0 To 255
                Select Case i
                    Case 171
                        If WP41Importer Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, Chr(i), "<#13><#10>")
                    Case 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157 _
                    , 44, 39
                        If InStr(Remove_Sonderzeichen, Chr(i)) > 0 Then
                            Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, Chr(i), "<#" & Format(i, "") & ">")
                        End If
                End Select
            Next
        Else
            If InStr(Remove_Sonderzeichen, vbNullChar) > 0 Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, vbNullChar, "<#0>")
            If InStr(Remove_Sonderzeichen, "'") > 0 Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, "'", "<#39>")

        End If
        If Not LeerzeichenErhalten Then Remove_Sonderzeichen = Replace(Remove_Sonderzeichen, " ", "<#32>")
        ' Length limit that does not split a token. If a token starts exactly at the limit
        ' position, the text is cut before it. After GBFF.TextMaxLaenge, a trailing "<#" followed
        ' only by digits and no ">" is removed, so a cut result ending in ab<#3 becomes ab.
        If MaxTextLaenge > 0 Then
            If Mid(Remove_Sonderzeichen, MaxTextLaenge, 2) = "<#" Then Remove_Sonderzeichen = Strings.Left(Remove_Sonderzeichen, MaxTextLaenge - 1)
            Remove_Sonderzeichen = GBFF.TextMaxLaenge(Remove_Sonderzeichen, MaxTextLaenge)
            Dim NegP As Integer = InStrRev(Remove_Sonderzeichen, "<#")
            If NegP > 0 Then
                Dim NegS As Integer = InStr(NegP, Remove_Sonderzeichen, ">")
                If NegS = 0 AndAlso Not (Mid(Remove_Sonderzeichen, NegP + 2) Like "*[!0-9]*") Then Remove_Sonderzeichen = Left(Remove_Sonderzeichen, NegP - 1)
            End If
        End If
    End Function
    ''' <summary>
    ''' Decodes "&lt;#n&gt;" tokens back into Chr(n). Each pass takes the first "&lt;#" and the next
    ''' "&gt;", reads the number with Val and replaces every identical token;
    ''' O&lt;#39&gt;Neil&lt;#44&gt; becomes O'Neil,. A non-numeric token such as &lt;#x&gt; becomes
    ''' Chr(0), and a "&lt;#" without "&gt;" stops decoding. Remove_Sonderzeichen never escapes
    ''' "&lt;" itself, so text that originally contained &lt;#65&gt; also comes back as A.
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Restore_Sonderzeichen = Text
        Dim Ori As String = Text
        Dim TokenAnfang As Integer = InStr(1, Text, "<#")
        Dim CurrRep As Integer, Rep As String
        While TokenAnfang > 0
            TokenAnfang = InStr(1, Text, "<#")
            If TokenAnfang > 0 Then
                CurrRep = InStr(TokenAnfang + 1, Text, ">")
                If CurrRep <= 0 Then Exit While
                Rep = Mid(Text, TokenAnfang, CurrRep - TokenAnfang + 1)
                Rep = Left(Rep, Len(Rep) - 1)
                Rep = Right(Rep, Len(Rep) - 2)
                CurrRep = Val(Rep)
                Text = Replace(Text, "<#" & Rep & ">", Chr(CurrRep))
            End If
        End While
        Restore_Sonderzeichen = Text
    End Function
    ''' <summary>
    ''' Case-insensitive replace of every occurrence, which also trims whitespace on both sides of
    ''' each match; ("a  X  b", "x", "-") gives "a-b". When FindWhat and ReplaceWith are equal
    ''' ignoring case, the loop stops after one replacement. Otherwise ReplaceWith must not contain
    ''' FindWhat, or each pass finds the new text again and the loop never ends. No return type is
    ''' declared, so the result is an Object.
    ''' </summary>
    Function ReplaceIgnoreCase(ByVal Text As String, ByVal FindWhat As String, ByVal ReplaceWith As String)
        Dim Temp As String = Text
        Dim Suche As String = FindWhat
        If InStr(LCase(Temp), LCase(Suche)) > 0 Then
            Do
                Dim I As Integer = InStr(LCase(Temp), LCase(Suche))
                Dim wasgefunden As String = Mid(Temp, I, Len(Suche))
                Dim Tmp1 As String = Left(Temp, I - 1)
                Dim Tmp2 As String = ""
                If Len(Temp) - I - Len(Suche) >= 0 Then
                    Tmp2 = Right(Temp, Len(Temp) - I - Len(Suche) + 1)
                Else
                    Tmp2 = ""
                End If
                Tmp1 = RTrim(Tmp1)
                Tmp2 = LTrim(Tmp2)
                Temp = Tmp1 & ReplaceWith & Tmp2
            Loop While InStr(LCase(Temp), LCase(Suche)) > 0 And Not LCase(FindWhat) = LCase(ReplaceWith)
        End If
        Return Temp

    End Function
    ''' <summary>
    ''' Copies one entry of a password-protected tool archive into Zielordner, overwriting.
    ''' AusTools3 takes precedence over AusTools2, and without either flag Tools1.cto is used.
    ''' Nothing happens when the archive file is missing, and a missing entry or copy error is
    ''' ignored.
    ''' </summary>
    Sub Entpacke_AusTools(ByVal Dateiname As String, ByVal Zielordner As String, _
                          Optional ByVal AusTools2 As Boolean = False, _
                          Optional ByVal AusTools3 As Boolean = False)
        Dim ColVerz As String = ""
        If AusTools3 Then
            ColVerz = Arbeitspfad & "Tools3.cto"
        ElseIf AusTools2 Then
            ColVerz = Arbeitspfad & "Tools2.cto"
        Else
            ColVerz = Arbeitspfad & "Tools1.cto"
        End If
        If IO.File.Exists(ColVerz) Then
            Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
            Dim ziparch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(ColVerz))
            With ziparch
                .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                Try
                    .GetFile(Dateiname).CopyTo(New Xceed.FileSystem.DiskFolder(Zielordner), True)
                Catch ex As Exception
                End Try
            End With
        End If

    End Sub
    ''' <summary>
    ''' Extended archives are named Ordner_Datenbank + DiskID + ".DSC3extended" + ExtNo, so ExtNo 2
    ''' gives ...DSC3extended2. Entries are only removed when that archive exists and RemoveArr is
    ''' not empty.
    ''' </summary>
    Sub LoeschenAusExtended(ByVal DiskID As String, ByVal RemoveArr As ArrayList, ByVal ExtNo As Integer)
        If IO.File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, "")) And RemoveArr.Count > 0 Then
            GBFF.ZIPP_Mehere_Dateien_Aus_Zip_Loeschen(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, ""), RemoveArr)
        End If
    End Sub
    
    ''' <summary>
    ''' Adds a file to the disk's extended archive only when both the archive and the file exist.
    ''' </summary>
    Sub HinzufuegenZuExtended(ByVal DiskID As String, ByVal Dateiname As String, ByVal ExtNo As Integer)
        If IO.File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, "")) And IO.File.Exists(Dateiname) Then
            GBFF.ZIPP_Eine_DateiHinzufuegen(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, ""), Dateiname, "<ARCHIVE_PASSWORD>")
        End If
    End Sub
    ''' <summary>
    ''' Unpacks one file into CacheOrdner\Media\DiskID\, only when it is not cached there yet and
    ''' the archive exists.
    ''' </summary>
    Sub Entpacke_AusExtended(ByVal DiskID As String, ByVal Dateiname As String, ByVal ExtNo As Integer)
        If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\" & Dateiname) Then
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, "")) Then
                GBFF.ZIPP_Entpacke_Bestimmte_Datei(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(ExtNo, ""), CacheOrdner & "Media\" & DiskID & "\" & Dateiname, "<ARCHIVE_PASSWORD>")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales a byte count to the largest unit it strictly exceeds, so exactly 1024 stays in Bytes,
    ''' using Nachkomma as the decimal pattern. For example 1536 gives 1.5 kByte, with point or
    ''' comma per the current culture. The terabyte limit uses 1024.0 so the product is a Double:
    ''' 1024^4 would overflow Integer, while 1024^3 still fits.
    ''' </summary>
    Function FormatSpeicherplatz(ByVal AnzahlBytes As Double, Optional ByVal Nachkomma As String = "#") As String
        FormatSpeicherplatz = ""
        If AnzahlBytes > 1024.0 * 1024 * 1024 * 1024 Then
            FormatSpeicherplatz = Format(AnzahlBytes / 1024 / 1024 / 1024 / 1024, "###,###,###,###,##0." & Nachkomma) & " TByte"
        ElseIf AnzahlBytes > 1024 * 1024 * 1024 Then
            FormatSpeicherplatz = Format(AnzahlBytes / 1024 / 1024 / 1024, "###,###,###,###,##0." & Nachkomma) & " GByte"
        ElseIf AnzahlBytes > 1024 * 1024 Then
            FormatSpeicherplatz = Format(AnzahlBytes / 1024 / 1024, "###,###,###,###,##0." & Nachkomma) & " MByte"
        ElseIf AnzahlBytes > 1024 Then
            FormatSpeicherplatz = Format(AnzahlBytes / 1024, "###,###,###,###,##0." & Nachkomma) & " kByte"
        Else
            FormatSpeicherplatz = Format(AnzahlBytes, "###,###,###,###,##0." & Nachkomma) & " Bytes"
        End If
    End Function
    ''' <summary>
    ''' Removes cache and database files that no longer belong to a disk in DiskList. DiskIDs are
    ''' collected in lower case. Files named {...}.DSC3extended1/2/3 and {...}.dscdb whose base name
    ''' is not among them are deleted. A subfolder of CacheOrdner\Media is deleted recursively when
    ''' its name is unknown, or when it holds no files directly even though it may have subfolders.
    ''' Delete errors are ignored.
    ''' </summary>
    Sub CacheBereinigen()
        Dim Dicsdbs As New ArrayList
        Dim clist As ArrayList
        Dim CComm As OleDbCommand
        Dim CNNC As New OleDbConnection(oConnConStr)
        CComm = New OleDbCommand
        CComm.Connection = CNNC

        Dim CRD As OleDbDataReader = Nothing

        CComm.CommandText = "SELECT DISTINCT DiskID FROM DiskList"
        CNNC.Open()
        CRD = CComm.ExecuteReader()
        Dim DiskId As String
        While CRD.Read
            DiskId = CRD.GetString(CRD.GetOrdinal("DiskID"))
            If DiskId <> "" Then Dicsdbs.Add(LCase(DiskId))
        End While
        CRD.Close()
        CNNC.Close()
        CNNC.Dispose()

        ' The patterns only match names that start with { and end with } before the extension, so
        ' only files named after a braced DiskID are considered.
        Dim extendeds1() As String = IO.Directory.GetFiles(GlobalSettings.Ordner_Datenbank, "{*}.DSC3extended1", IO.SearchOption.TopDirectoryOnly)
        Dim extendeds2() As String = IO.Directory.GetFiles(GlobalSettings.Ordner_Datenbank, "{*}.DSC3extended2", IO.SearchOption.TopDirectoryOnly)
        Dim extendeds3() As String = IO.Directory.GetFiles(GlobalSettings.Ordner_Datenbank, "{*}.DSC3extended3", IO.SearchOption.TopDirectoryOnly)
        Dim dscdbs() As String = IO.Directory.GetFiles(GlobalSettings.Ordner_Datenbank, "{*}.dscdb", IO.SearchOption.TopDirectoryOnly)

        clist = New ArrayList
        If extendeds1.Length > 0 Then
            For i = 0 To UBound(extendeds1)
                Dim Diskname As String = LCase(GBFF.FilenameOnly(extendeds1(i), True))
                If Not Dicsdbs.Contains(Diskname) Then clist.Add(extendeds1(i))
            Next
        End If

        If extendeds2.Length > 0 Then
            For i = 0 To UBound(extendeds2)
                Dim Diskname As String = LCase(GBFF.FilenameOnly(extendeds2(i), True))
                If Not Dicsdbs.Contains(Diskname) Then clist.Add(extendeds2(i))
            Next
        End If

        If extendeds3.Length > 0 Then
            For i = 0 To UBound(extendeds3)
                Dim Diskname As String = LCase(GBFF.FilenameOnly(extendeds3(i), True))
                If Not Dicsdbs.Contains(Diskname) Then clist.Add(extendeds3(i))
            Next
        End If

        If dscdbs.Length > 0 Then
            For i = 0 To UBound(dscdbs)
                Dim Diskname As String = LCase(GBFF.FilenameOnly(dscdbs(i), True))
                If Not Dicsdbs.Contains(Diskname) Then clist.Add(dscdbs(i))
            Next
        End If
        Dim Q As String = CacheOrdner & "Media"
        GBFF.MakeDir(Q)

        Dim DList As New ArrayList
        Dim subDirs() As String = IO.Directory.GetDirectories(Q, "*.*", IO.SearchOption.TopDirectoryOnly)

        If subDirs.Length > 0 Then
            For i = 0 To UBound(subDirs)
                If Right(subDirs(i), 1) <> "\" Then
                    subDirs(i) &= "\"
                End If
                Dim Diskname As String = LCase(GBFF.LastFoldername(subDirs(i)))
                ' A known disk's folder is still removed when it contains no files at top level,
                ' because an empty cache folder is treated like a missing one.
                If Not Dicsdbs.Contains(Diskname) Then
                    DList.Add(subDirs(i))
                Else
                    Dim SubSubdir() As String = IO.Directory.GetFiles(subDirs(i), "*.*", IO.SearchOption.TopDirectoryOnly)
                    If SubSubdir.Length = 0 Then DList.Add(subDirs(i))
                End If
            Next
        End If

        If clist.Count > 0 Then
            For i = 0 To clist.Count - 1
                Try
                    IO.File.Delete(clist(i))
                Catch ex As Exception
                End Try
            Next
        End If
        If DList.Count > 0 Then
            For i = 0 To DList.Count - 1
                Try
                    IO.Directory.Delete(DList(i), True)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    Dim Extrahiere16erIconsLaeuft As Boolean
    ''' <summary>
    ''' Background polling loop. After a 2 second start delay it checks every 333 ms whether
    ''' Jetzt_16erIconsExtrahieren was requested while no extraction is running. The request flag is
    ''' cleared before the work starts, so a request made during a run causes one more run.
    ''' DateiIconsSindExtrahiert is False while extracting. CancelAllThreads is checked around every
    ''' wait so the thread ends promptly.
    ''' </summary>
    Sub WartenAuf16erIconsExtrakt()
        Threading.Thread.Sleep(2000)
        Do
            If CancelAllThreads Then Exit Do
            If Not Extrahiere16erIconsLaeuft And Jetzt_16erIconsExtrahieren Then
                Jetzt_16erIconsExtrahieren = False
                DateiIconsSindExtrahiert = False
                AlleIconsExtrahieren()
                DateiIconsSindExtrahiert = True

            End If
            If CancelAllThreads Then Exit Do
            Threading.Thread.Sleep(333)
            If CancelAllThreads Then Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Reads every DiskID from DiskList and extracts the 16-pixel icons for each disk, checking
    ''' CancelAllThreads between disks. Extrahiere16erIconsLaeuft is True for the whole run, which
    ''' keeps the polling loop from starting a second run.
    ''' </summary>
    Private Sub AlleIconsExtrahieren()

        Extrahiere16erIconsLaeuft = True
        Dim clist As New ArrayList
        Dim CComm As OleDbCommand
        Dim CNNC As New OleDbConnection(oConnConStr)
        CComm = New OleDbCommand
        CComm.Connection = CNNC

        Dim CRD As OleDbDataReader = Nothing

        CComm.CommandText = "SELECT DiskID FROM DiskList"
        CNNC.Open()
        CRD = CComm.ExecuteReader()
        While CRD.Read
            Dim DiskId As String = CRD.GetString(CRD.GetOrdinal("DiskID"))
            If DiskId <> "" Then clist.Add(DiskId)
        End While
        CRD.Close()
        CNNC.Close()
        CNNC.Dispose()
        For i = 0 To clist.Count - 1
            If CancelAllThreads Then Exit For
            Extrahiere16erIcons(clist(i))
        Next
        Extrahiere16erIconsLaeuft = False

    End Sub
    ''' <summary>
    ''' Two cache steps per disk, each guarded by a marker file in CacheOrdner\Media\DiskID. Step
    ''' one, when Extracted is missing and extended archive 2 exists, copies Folder.lst and every
    ''' "*16.png" entry of archives 1 and 2 and writes the Extracted marker. Without archive 2 no
    ''' marker is written, so the step is tried again later. Step two, when Fullextracted is
    ''' missing, unpacks Tools4.cto to SessionTemp\cb\DiskID and starts CacheBuilder.exe with the
    ''' archive base name and cache folder. This method only checks Fullextracted and never writes
    ''' it.
    ''' </summary>
    Private Sub Extrahiere16erIcons(ByVal DiskID As String)

        If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Extracted") Then
            GBFF.MakeDir(CacheOrdner & "Media\" & DiskID)
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & "2") Then
                For i = 1 To 2
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                    Dim ziparch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(i, "")))
                    With ziparch
                        .BeginUpdate()
                        .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                        Try
                            .GetFile("Folder.lst").CopyTo(New Xceed.FileSystem.DiskFolder(CacheOrdner & "Media\" & DiskID), True)
                        Catch ex As Exception

                        End Try
                        Dim Zielordner As New Xceed.FileSystem.DiskFolder(CacheOrdner & "Media\" & DiskID)
                        For Each ZBild As Xceed.FileSystem.AbstractFile In .GetFiles(True, "*16.png")
                            ' Icons already in the cache are skipped, so repeated runs only add
                            ' the missing ones.
                            If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\" & ZBild.Name) And ZBild.Exists Then
                                Try
                                    ZBild.CopyTo(Zielordner, True)
                                Catch ex As Exception

                                End Try
                            End If
                        Next
                        .EndUpdate()
                    End With
                Next i


                ' The marker holds only the current time; the checks in these methods look only at
                ' whether it exists.
                IO.File.WriteAllText(CacheOrdner & "Media\" & DiskID & "\Extracted", Format(Now, "g"), System.Text.Encoding.Unicode)
            End If

        End If
        If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Fullextracted") Then
            If IO.File.Exists(Arbeitspfad & "Tools4.cto") Then
                Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                Dim ziparch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Arbeitspfad & "Tools4.cto"))
                With ziparch
                    .BeginUpdate()
                    .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                    Dim AllFiles() As Xceed.FileSystem.AbstractFile = .GetFiles(True, "*.*")

                    For i = 0 To UBound(AllFiles)
                        Try
                            AllFiles(i).CopyTo(New Xceed.FileSystem.DiskFolder(SessionTemp & "cb\" & DiskID), True)
                        Catch ex As Exception
                        End Try
                    Next

                    .EndUpdate()
                End With
                Try
                    SetAttr(SessionTemp & "cb\" & DiskID, FileAttribute.Hidden)
                Catch ex As Exception
                End Try
                Try
                    SetAttr(SessionTemp & "cb\", FileAttribute.Hidden)
                Catch ex As Exception
                End Try
                Dim Pr As String = SessionTemp & "cb\" & DiskID & "\CacheBuilder.exe"
                Dim Args As String = """" & GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended"" """ & CacheOrdner & "Media\" & DiskID & "\"""
                Try
                    Process.Start(Pr, Args)
                Catch ex As Exception

                End Try

            End If
        End If
    End Sub
    ''' <summary>
    ''' Synchronous variant of the first step of Extrahiere16erIcons, using the same Extracted
    ''' marker. Folder.lst is only copied when not cached yet, and no CacheBuilder is started.
    ''' </summary>
    Sub Extrahiere16erIcons_noThread(ByVal DiskID As String)

        If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Extracted") Then
            GBFF.MakeDir(CacheOrdner & "Media\" & DiskID)
            If IO.File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & "2") Then
                For i = 1 To 2
                    Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
                    Dim ziparch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended" & Format(i, "")))
                    With ziparch
                        .BeginUpdate()
                        .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                        Try
                            If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Folder.lst") Then
                                .GetFile("Folder.lst").CopyTo(New Xceed.FileSystem.DiskFolder(CacheOrdner & "Media\" & DiskID), True)
                            End If
                        Catch ex As Exception
                        End Try
                        Dim Zielordner As New Xceed.FileSystem.DiskFolder(CacheOrdner & "Media\" & DiskID)
                        For Each ZBild As Xceed.FileSystem.AbstractFile In .GetFiles(True, "*16.png")
                            If Not IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\" & ZBild.Name) Then
                                Try
                                    ZBild.CopyTo(Zielordner, True)
                                Catch ex As Exception
                                End Try
                            End If
                        Next
                        .EndUpdate()
                    End With
                Next i

                IO.File.WriteAllText(CacheOrdner & "Media\" & DiskID & "\Extracted", Format(Now, "g"), System.Text.Encoding.Unicode)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the preload state. It snapshots the keys of frmMain.ImageList16, so
    ''' SysIconsVorausladen skips extensions that already have an icon there, and it empties the
    ''' preloaded icon array and name list.
    ''' </summary>
    Sub RenewImageListKeys()
        Arr_Listimage_Keys = New ArrayList
        Arr_PreloadedIconNames = New ArrayList
        ReDim PreLoadedIcon(0)
        For i = 0 To frmMain.ImageList16.Images.Count - 1
            Arr_Listimage_Keys.Add(frmMain.ImageList16.Images.Keys(i).ToString)
        Next
        AnzPreloadedIcons = 0

    End Sub

    ''' <summary>
    ''' Polling loop like WartenAuf16erIconsExtrakt, with a 1 second start delay and then a check
    ''' every 333 ms. A requested preload runs only while Preload_SysIconsDone is False. That flag
    ''' is set only when at least one icon was loaded, so a run that found nothing can be repeated
    ''' by the next request.
    ''' </summary>
    Sub WartenAufSysIconsPreload()
        Threading.Thread.Sleep(1000)
        Do
            If CancelAllThreads Then Exit Do
            If Not SysIconsPreloadLaeuft And JetztSysIconsPreload And Not Preload_SysIconsDone Then
                JetztSysIconsPreload = False
                SysIconsVorausladen()
                If AnzPreloadedIcons > 0 Then Preload_SysIconsDone = True

            End If
            If CancelAllThreads Then Exit Do
            Threading.Thread.Sleep(333)
            If CancelAllThreads Then Exit Do
        Loop
    End Sub
    ''' <summary>
    ''' Collects the file extensions used on all catalogued disks and preloads a 16-pixel system
    ''' icon for each. Extensions come from the DiskFiles table of each disk's .dscdb file. After
    ''' decoding, trimming and lower-casing, an extension is kept only if it has at most 12
    ''' characters and only a to z, so jpg is kept while mp3 and tar.gz are dropped. A database that
    ''' fails with the damaged message is renamed to .dscdb.damaged, replacing an older one, or
    ''' deleted if the rename fails.
    ''' </summary>
    Private Sub SysIconsVorausladen()
        SysIconsPreloadLaeuft = True
        Dim DB_Disks As New ArrayList
        Dim ExtensionList As ArrayList
        Dim CComm As OleDbCommand
        Dim CNNC As New OleDbConnection(oConnConStr)
        CComm = New OleDbCommand
        CComm.Connection = CNNC

        Dim CRD As OleDbDataReader = Nothing

        CComm.CommandText = "SELECT DiskID FROM DiskList"
        CNNC.Open()
        CRD = CComm.ExecuteReader()
        While CRD.Read
            Dim DiskId As String = CRD.GetString(CRD.GetOrdinal("DiskID"))
            If DiskId <> "" Then DB_Disks.Add(DiskId)
            If CancelAllThreads Then Exit While
        End While
        CRD.Close()
        CNNC.Close()
        CNNC.Dispose()
        If CancelAllThreads Then Exit Sub

        ExtensionList = New ArrayList
        For Y = 0 To DB_Disks.Count - 1
            Dim DBFiles As String = ""
            Dim IsDamaged As Boolean = False

            DBFiles = GlobalSettings.Ordner_Datenbank + DB_Disks(Y) + ".dscdb"
            If IO.File.Exists(DBFiles) Then
                Dim tconn As New OleDbConnection(Replace(Files_oConnConStr, "%DB%", DBFiles))
                Dim Command As New OleDbCommand

                Command.Connection = tconn
                Dim DR As OleDbDataReader = Nothing
                Command.CommandText = "SELECT DISTINCT Extens FROM DiskFiles"
                Try
                    tconn.Open()
                    DR = Command.ExecuteReader()
                    While DR.Read
                        Dim Tmp As String = Restore_SonderzeichenE(Trim(LCase(DR.GetString(DR.GetOrdinal("Extens")))))
                        If Tmp <> "" Then
                            If Len(Tmp) <= 12 Then
                                If Not ExtensionList.Contains(Tmp) Then
                                    If Tmp = AllowedCharsE(Tmp, "qwertzuiopasdfghjklyxcvbnm") Then
                                        ExtensionList.Add(Tmp)

                                    End If
                                End If

                            End If
                        End If
                        If CancelAllThreads Then Exit While
                    End While
                    DR.Close()
                    tconn.Close()
                Catch ex As Exception
                    ' Only this message text marks a database as damaged, so the check only
                    ' matches when the Jet database engine reports in German. Other errors just
                    ' skip the disk.
                    If InStr(ex.Message, "Microsoft Jet-Datenbankmodul hat den Vorgang angehalten") > 0 Then IsDamaged = True
                End Try
                tconn.Dispose()
                If IsDamaged Then
                    If IO.File.Exists(DBFiles & ".damaged") Then
                        Try
                            SetAttr(DBFiles & ".damaged", FileAttribute.Normal)
                        Catch ex As Exception
                        End Try
                        Try
                            IO.File.Delete(DBFiles & ".damaged")
                        Catch ex As Exception
                        End Try
                    End If
                    Try
                        IO.File.Move(DBFiles, DBFiles & ".damaged")
                    Catch ex As Exception
                    End Try
                    If IO.File.Exists(DBFiles) Then
                        Try
                            IO.File.Delete(DBFiles)
                        Catch ex As Exception
                        End Try
                    End If

                End If
                If CancelAllThreads Then Exit For
            End If

        Next
        If CancelAllThreads Then Exit Sub

        Dim XIC As New cls_getIcons
        GBFF.MakeDir(CacheOrdner & "Ext\")

        For Y As Integer = 1 To 1
            If CancelAllThreads Then Exit For
            For X = 0 To ExtensionList.Count - 1


                If CancelAllThreads Then Exit For

                If (Y = 1 And Len(ExtensionList(X)) <= 50) Or _
                        (Y = 2 And Len(ExtensionList(X)) > 5 And Len(ExtensionList(X)) < 80) Then
                    Dim Aktext As String = ExtensionList(X)
                    If Not Arr_Listimage_Keys.Contains(Aktext) Then

                        Try
                            ' For an extension without a cached icon, an empty dummy file p.<ext>
                            ' is created in SessionTemp. cls_getIcons then extracts the icons
                            ' associated with that extension: 16 pixels into CacheOrdner\Ext\ and
                            ' 32 pixels into SessionTemp. The dummy file is deleted afterwards.
                            If Not IO.File.Exists(CacheOrdner & "Ext\" & Aktext & "_16p.png") Then
                                Try
                                    IO.File.Delete(CacheOrdner & "Ext\" & Aktext & "_16p.png")
                                Catch ex As Exception
                                End Try
                                Try
                                    IO.File.Delete(CacheOrdner & "Ext\" & Aktext & "_32p.png")
                                Catch ex As Exception
                                End Try
                                IO.File.WriteAllText(SessionTemp & "p." & Aktext, ".")
                                XIC.ExtractIcons(SessionTemp & "p." & Aktext, CacheOrdner & "Ext\" & Aktext & "_16p.png", SessionTemp & Aktext & "_32p.png")
                                Try
                                    IO.File.Delete(SessionTemp & "p." & Aktext)
                                Catch ex As Exception
                                End Try
                            End If
                            Dim PB As New PictureBox

                            If IO.File.Exists(CacheOrdner & "Ext\" & Aktext & "_16p.png") Then

                                PB.Load(CacheOrdner & "Ext\" & Aktext & "_16p.png")
                                ' PreLoadedIcon and Arr_PreloadedIconNames grow together, so index
                                ' n of the icon array belongs to name n. The image is cloned so it
                                ' survives disposing the PictureBox.
                                ReDim Preserve PreLoadedIcon(AnzPreloadedIcons)
                                PreLoadedIcon(AnzPreloadedIcons) = PB.Image.Clone
                                AnzPreloadedIcons += 1
                                Arr_PreloadedIconNames.Add(Aktext)
                            End If
                            PB.Dispose()
                        Catch ex As Exception
                        End Try
                    End If
                End If
                If CancelAllThreads Then Exit For
            Next
            If CancelAllThreads Then Exit For

        Next
        XIC.Dispose()
        XIC = Nothing

        SysIconsPreloadLaeuft = False
    End Sub
    ''' <summary>
    ''' Same &lt;#n&gt; decoding as Restore_Sonderzeichen, as a separate copy used by the icon
    ''' preload.
    ''' </summary>
    Private Function Restore_SonderzeichenE(ByVal Text As String) As String
        Restore_SonderzeichenE = Text
        Dim Ori As String = Text
        Dim TokenAnfang As Integer = InStr(1, Text, "<#")
        Dim CurrRep As Integer, Rep As String
        While TokenAnfang > 0
            TokenAnfang = InStr(1, Text, "<#")
            If TokenAnfang > 0 Then
                CurrRep = InStr(TokenAnfang + 1, Text, ">")
                If CurrRep <= 0 Then Exit While
                Rep = Mid(Text, TokenAnfang, CurrRep - TokenAnfang + 1)
                Rep = Left(Rep, Len(Rep) - 1)
                Rep = Right(Rep, Len(Rep) - 2)
                CurrRep = Val(Rep)
                Text = Replace(Text, "<#" & Rep & ">", Chr(CurrRep))
            End If
        End While
        Restore_SonderzeichenE = Text
    End Function
    ''' <summary>
    ''' Keeps only the characters that occur in AllowChars (case-sensitive), so jp-g with a to z
    ''' allowed gives jpg. Callers compare the result with the input to test that every character is
    ''' allowed.
    ''' </summary>
    Private Function AllowedCharsE(ByVal Text As String, ByVal AllowChars As String) As String
        Dim Ori As String = Text
        Dim i As Integer
        Dim Res As String = ""
        For i = 1 To Len(Ori)
            If InStr(1, AllowChars, Mid(Ori, i, 1)) > 0 Then Res = Res & Mid(Ori, i, 1)
        Next
        Return Res
    End Function
    ''' <summary>
    ''' Returns the last non-empty part between backslashes, so C:\a\b\ and C:\a\b both give b; an
    ''' empty string gives "".
    ''' </summary>
    Function LastFolderNameFromFolder(ByVal Folder As String) As String
        LastFolderNameFromFolder = ""
        Dim ArrFolders() As String = Split(Folder, "\")
        For i = UBound(ArrFolders) To 0 Step -1
            If ArrFolders(i) <> "" Then
                LastFolderNameFromFolder = ArrFolders(i)
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Reads the note stored for a folder from the disk's own .dscdb database. The folder name is
    ''' escaped with Remove_Sonderzeichen for the lookup, matching the escaped form in the table,
    ''' and the note is decoded. A missing database or no matching row gives ""; reading from an
    ''' empty result throws and is caught.
    ''' </summary>
    Function getOrdnerNotiz(ByVal DiskID As String, ByVal Ordner As String) As String
        getOrdnerNotiz = ""
        Dim DBFiles As String = GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"

        If IO.File.Exists(DBFiles) Then
            Dim tconn As New OleDbConnection(Replace(Files_oConnConStr, "%DB%", DBFiles))
            Dim Command As New OleDbCommand

            Command.Connection = tconn
            Dim DR As OleDbDataReader = Nothing
            Command.CommandText = "SELECT Notiz FROM OrdnerNotizen WHERE Ordner=?"
            Command.Parameters.AddWithValue("?", Remove_Sonderzeichen(Ordner))
            tconn.Open()
            DR = Command.ExecuteReader()
            DR.Read()
            Try
                getOrdnerNotiz = Restore_Sonderzeichen(DR.GetString(DR.GetOrdinal("Notiz")))
            Catch ex As Exception
            End Try
            DR.Close()
            tconn.Close()
            tconn.Dispose()
        End If
    End Function
    ''' <summary>
    ''' Kills every running process named CacheBuilder on this computer. Returns True when at least
    ''' one was found, even if killing it failed.
    ''' </summary>
    Function KillCacheBuilder() As Boolean
        Dim cx As Integer = 0

        KillCacheBuilder = False
        Dim AllProcesses() As System.Diagnostics.Process = _
                System.Diagnostics.Process.GetProcesses(UCase(My.Computer.Name))
        For cx = 0 To UBound(AllProcesses)
            If AllProcesses(cx).ProcessName = "CacheBuilder" Then
                KillCacheBuilder = True
                Try
                    AllProcesses(cx).Kill()
                Catch ex As Exception
                End Try
            End If
        Next
    End Function
    ''' <summary>
    ''' Hands a folder path to an external helper without waiting for it. Tools3.cto is unpacked
    ''' into a new unique {kc&lt;guid&gt;} folder in SessionTemp, the path is written there to
    ''' List.lst in UTF-16, and KC.exe is started. A new folder per call keeps parallel runs from
    ''' sharing files.
    ''' </summary>
    Sub OrdnerLoeschen_imHintergrund(ByVal Ordner As String)
        Dim CachB As String = SessionTemp & "{kc" & System.Guid.NewGuid.ToString & "}\"
        GBFF.MakeDir(CachB)

        If IO.File.Exists(Arbeitspfad & "Tools3.cto") Then
            Xceed.Zip.Licenser.LicenseKey = "<XCEED_ZIP_LICENSE_KEY>"
            Dim ziparch As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Arbeitspfad & "Tools3.cto"))
            With ziparch
                .BeginUpdate()
                .DefaultDecryptionPassword = "<ARCHIVE_PASSWORD>"
                Dim AllFiles() As Xceed.FileSystem.AbstractFile = .GetFiles(True, "*.*")

                For i = 0 To UBound(AllFiles)
                    Try
                        AllFiles(i).CopyTo(New Xceed.FileSystem.DiskFolder(CachB), True)
                    Catch ex As Exception
                    End Try
                Next

                .EndUpdate()
            End With
        End If
        Try
            IO.File.WriteAllText(CachB & "List.lst", Ordner, System.Text.Encoding.Unicode)
        Catch ex As Exception
        End Try
        Try
            Process.Start(CachB & "KC.exe")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds the trimmed text of a search box to the search auto-complete list if it is new, and
    ''' saves all user settings immediately. It then updates the main form's search box and, when
    ''' the box sits on another form, that box too. Any error, for example an AutoComplete list that
    ''' is Nothing, is ignored.
    ''' </summary>
    Sub CheckAddAutoComplete(ByVal TextBox As DevComponents.DotNetBar.Controls.TextBoxX)
        If Not TextBox Is Nothing Then
            Try
                If Not CUsettings.Suchen.AutoComplete.Contains(Trim(TextBox.Text)) Then
                    CUsettings.Suchen.AutoComplete.Add(Trim(TextBox.Text))
                    Save_CU_Settings()
                    frmMain.txt_Benutzersuche.AutoCompleteCustomSource = CUsettings.Suchen.AutoComplete
                    If TextBox.FindForm.Name <> frmMain.Name Then
                        TextBox.AutoCompleteCustomSource = CUsettings.Suchen.AutoComplete
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows selected rows in bold on a fixed light-blue background and resets all other rows to
    ''' regular font and the list's background. Subitems are styled from index 1 because subitem 0
    ''' is the item itself. Every item must have a subitem for each column, otherwise the index
    ''' fails.
    ''' </summary>
    Sub LvwHighlight(ByVal LV As DevComponents.DotNetBar.Controls.ListViewEx)
        Dim UserFarbe As Color = Color.FromArgb(255, 167, 205, 240)
        Dim BaseColor As Color = LV.BackColor

        With LV
            .BeginUpdate()
            For i = 0 To .Items.Count - 1
                If .Items(i).Selected Then
                    .Items(i).Font = New Drawing.Font(LV.Font, FontStyle.Bold)
                    .Items(i).BackColor = UserFarbe

                    For c = 1 To .Columns.Count - 1
                        .Items(i).SubItems(c).Font = New Drawing.Font(LV.Font, FontStyle.Bold)
                        .Items(i).SubItems(c).BackColor = UserFarbe
                    Next

                Else
                    .Items(i).Font = New Drawing.Font(LV.Font, FontStyle.Regular)
                    .Items(i).BackColor = BaseColor
                    For c = 1 To .Columns.Count - 1
                        .Items(i).SubItems(c).Font = New Drawing.Font(LV.Font, FontStyle.Regular)
                        .Items(i).SubItems(c).BackColor = BaseColor
                    Next
                End If

            Next
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Keeps a normal-state form on screen. The limit is the bounding rectangle of all screens'
    ''' working areas, so screens side by side at 0-1920 and 1920-3200 give a 3200 wide area. The
    ''' form is first shrunk to fit, then moved in: left and top are clamped first, then right and
    ''' bottom.
    ''' </summary>
    Sub FormEnsureVisible(ByVal Form As System.Windows.Forms.Form)
        ' Ensure that the used area is on screen. If not try and 
        'this code to reposition and resize.
        If Form.WindowState = FormWindowState.Normal Then
            ' Size to fit on screen.
            Dim ScreenBounds As Rectangle
            Dim ActualTop As Integer = 999999
            Dim ActualLeft As Integer = 999999
            Dim ActualRight As Integer = -1
            Dim ActualBottom As Integer = -1
            For i = 0 To UBound(Screen.AllScreens)
                With Screen.AllScreens(i).WorkingArea
                    If .Left < ActualLeft Then ActualLeft = .Left
                    If .Top < ActualTop Then ActualTop = .Top
                    If .Right > ActualRight Then ActualRight = .Right
                    If .Bottom > ActualBottom Then ActualBottom = .Bottom
                End With
            Next
            ScreenBounds = New Rectangle(ActualLeft, _
                                         ActualTop, _
                                         ActualRight - ActualLeft, _
                                         ActualBottom - ActualTop)
            Try
                If Form.Width > ScreenBounds.Width Then _
                    Form.Width = ScreenBounds.Width
            Catch ex As Exception
            End Try

            Try
                If Form.Height > ScreenBounds.Height Then _
                    Form.Height = ScreenBounds.Height
            Catch ex As Exception
            End Try

            ' Adjust to fit within screen.
            If Not ScreenBounds.Contains(Form.Bounds) Then

                ' Move to fit within screen.
                Try
                    If Form.Left < ScreenBounds.Left Then _
                        Form.Left = ScreenBounds.Left
                Catch ex As Exception
                End Try

                Try
                    If Form.Top < ScreenBounds.Top Then _
                        Form.Top = ScreenBounds.Top
                Catch ex As Exception
                End Try

                Try
                    If Form.Right > ScreenBounds.Right Then _
                        Form.Left = ScreenBounds.Right - Form.Width
                Catch ex As Exception
                End Try

                Try
                    If Form.Bottom > ScreenBounds.Bottom Then _
                        Form.Top = ScreenBounds.Bottom - Form.Height
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces German key names with translated texts (LangTxt 1511-1519). Modifiers are matched
    ''' with a trailing plus and keys with a leading plus, so "Strg+Entf" is fully translated while
    ''' a lone "Entf" stays as it is.
    ''' </summary>
    Function LocalizeShortcutText(ByVal Text As String) As String
        LocalizeShortcutText = Text
        LocalizeShortcutText = Replace(LocalizeShortcutText, "Strg+", LangTxt(1511) & "+")
        LocalizeShortcutText = Replace(LocalizeShortcutText, "Umschalt+", LangTxt(1512) & "+")
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Eingabe", "+" & LangTxt(1513))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Einfg", "+" & LangTxt(1514))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Entf", "+" & LangTxt(1515))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Hoch", "+" & LangTxt(1516))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Runter", "+" & LangTxt(1517))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Rechts", "+" & LangTxt(1518))
        LocalizeShortcutText = Replace(LocalizeShortcutText, "+Links", "+" & LangTxt(1519))
    End Function


End Class
