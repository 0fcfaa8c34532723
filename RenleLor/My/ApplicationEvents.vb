Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    ' The start-up work: what the last run left in the registry for this start, the settings, the
    ' database (made from Schema\*.sql when there is none), the login; at the end the logout and the
    ' restart that the settings asked for; a crash report for an exception that nothing caught.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            Start = SplashScreen
            Vorbereiten()
            ' Filling the registry's file types takes a while on a first start: it goes on in the background.
            Dateitypen.Start()
            ' The cores and the priority chosen in the options, as frm_Einstellungen applies them.
            Try : Process.GetCurrentProcess.ProcessorAffinity = New IntPtr(GlobalSettings.CPUCores) : Catch : End Try
            Try : Process.GetCurrentProcess.PriorityClass = {ProcessPriorityClass.High, ProcessPriorityClass.Normal, ProcessPriorityClass.BelowNormal, ProcessPriorityClass.RealTime}(GlobalSettings.ProzessPrioritaet) : Catch : End Try
            ' Without a valid licence the start offers the order wizard; a new licence code (frmLizenzAendern) takes that back.
            ShowOrderWiz = Not GBFunc.ChkSWFull()
            ' frmMain's tmr_Load goes on with the start once the main window is on the screen.
            AddHandler Global.RenleLor.frmMain.Shown,
                Sub()
                    MainBlended = True
                    If ShowOrderWiz Then Call New Global.RenleLor.GB_Bestellform().Show()
                End Sub
        End Sub

        ''' <summary>
        ''' The work before the main window opens; GlobaleEinstellungen names another settings file than
        ''' the machine's (WP.Load_Global_Settings).
        ''' </summary>
        Friend Shared Sub Vorbereiten(Optional ByVal GlobaleEinstellungen As String = "")
            ' The database moved or restored while it was open is put in place now; old folders go.
            MoveDone = NachholenKopieren("MoveDB")
            RestoreDone = NachholenKopieren("Restore")
            For Each Ordner As String In Split(GBReg.ReadString(HKey.HKCU, RegCu, "RemoveFolder", ""), "|")
                If Ordner <> "" Then Try : IO.Directory.Delete(Ordner, True) : Catch : End Try
            Next
            GBReg.WriteString(HKey.HKCU, RegCu, "RemoveFolder", "")

            GlobalSettings = WP.Load_Global_Settings(GlobaleEinstellungen)
            If GlobalSettings.Ordner_Datenbank = "" Then GlobalSettings.Ordner_Datenbank = Folders.Local_Machine.CommonAppData & "DordaVia\" & GBFF.ErstellDateiname(Product.Name, 30, False) & "\Datenbank\"
            WP.GlobalSetInGrenzen()
            GBFF.MakeDir(GlobalSettings.Ordner_Datenbank)
            GBFF.MakeDir(CacheOrdner & "Ext\") ' the cache, with its folder of the file type icons that the file lists and searches show

            AppConnDefault.ConnServer = ""
            AppConnDefault.ConnServerTyp = ConSrv.Access
            AppConnDefault.DBFilename = GlobalSettings.Ordner_Datenbank & "RenleLor_DB.dscdb"
            AppConnDefault.Password = "<database-password>"
            Dim NeueDB As Boolean = Not IO.File.Exists(AppConnDefault.DBFilename)
            If NeueDB Then GBDB.CreateDatabase(AppConnDefault.DBFilename, ConSrv.Access)
            GBDB.ConnectDBDefault()
            If NeueDB Then SchemaAusfuehren("RenleLor_DB.sql", oConnConStr)
            VorlageAnlegen()

            WPUser.Loginname = Environment.UserName
            WPUser.LoginDate = GBFunc.DateToSerial(Now)
            WPUser.LoginTime = GBFunc.TimeToSerial(Format(Now, "HH:mm:ss"))
            WPUser.WinAdmin = GBFunc.WindowsAdministratorRights
            CUsettings = WP.Load_CU_Settings()
            If CUsettings.FMain.Bounds.IsEmpty Then WP.SetzeGrundeinstellungen(False)
            WP.DBLogin()
            WP.NetzwerkCheck_ZugriffComputer()
            GBService.mindRev_DSC3Async()
        End Sub

        ' The fill of the file types; the end of the program stops it and waits for it (MyApplication_Shutdown).
        Private Shared ReadOnly Dateitypen As New Threading.Thread(AddressOf DateitypenEintragen) With {.IsBackground = True}
        Private Shared DateitypenEnde As Boolean

        ''' <summary>
        ''' The file types that Windows keeps in HKEY_CLASSES_ROOT (".ext" names its type, the type holds its
        ''' description; the file filters list them) come, where the registry has none (Mono), from /etc/mime.types.
        ''' </summary>
        Private Shared Sub DateitypenEintragen()
            Dim Klassen As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
            If Not IO.File.Exists("/etc/mime.types") OrElse Klassen.GetSubKeyNames.Any(Function(Name) Name.StartsWith(".")) Then Exit Sub
            For Each Zeile As String In IO.File.ReadAllLines("/etc/mime.types")
                If DateitypenEnde Then Exit For
                If Zeile.StartsWith("#") Then Continue For
                Dim Teile() As String = Zeile.Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
                For Each Endung As String In Teile.Skip(1)
                    Using Schluessel As Microsoft.Win32.RegistryKey = Klassen.CreateSubKey("." & Endung)
                        Schluessel.SetValue("", Endung & "file")
                    End Using
                    Using Schluessel As Microsoft.Win32.RegistryKey = Klassen.CreateSubKey(Endung & "file")
                        Schluessel.SetValue("", Teile(0))
                    End Using
                Next
            Next
            ' Mono's registry looks at each changed key again 3 s later, on a timer; the process ends after that.
            Threading.Thread.Sleep(3500)
        End Sub

        ''' <summary>
        ''' Carries out a copy that the last run left as "source|target" under Name, and clears it.
        ''' </summary>
        Private Shared Function NachholenKopieren(ByVal Name As String) As Boolean
            Dim Teile() As String = Split(GBReg.ReadString(HKey.HKCU, RegCu, Name, ""), "|")
            If UBound(Teile) <> 1 Then Return False
            GBReg.WriteString(HKey.HKCU, RegCu, Name, "")
            Try
                IO.File.Copy(Teile(0), Teile(1), True)
                IO.File.Delete(Teile(0))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs the statements of a schema file (Schema\, beside the program) on a database.
        ''' </summary>
        Private Shared Sub SchemaAusfuehren(ByVal Schema As String, ByVal Verbindung As String)
            Dim Conn As New OleDb.OleDbConnection(Verbindung)
            Conn.Open()
            For Each Befehl As String In Split(IO.File.ReadAllText(Arbeitspfad & "Schema\" & Schema), ";")
                If Befehl.Trim() <> "" Then Call New OleDb.OleDbCommand(Befehl, Conn).ExecuteNonQuery()
            Next
            Conn.Close()
        End Sub

        ''' <summary>
        ''' Tools1.cto holds Disk.dscdb, the empty database that each archived disc's database is copied
        ''' from; it is made from Schema\Disk.sql where it is missing.
        ''' </summary>
        Private Shared Sub VorlageAnlegen()
            If IO.File.Exists(Arbeitspfad & "Tools1.cto") Then Exit Sub
            Dim Vorlage As String = SessionTemp & "Disk.dscdb"
            GBFF.DeleteFile(Vorlage, False, False)
            CreateObject("ADOX.Catalog").Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Vorlage)
            SchemaAusfuehren("Disk.sql", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Vorlage)
            Dim Archiv As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Arbeitspfad & "Tools1.cto"))
            Call New Xceed.FileSystem.DiskFile(Vorlage).CopyTo(Archiv, True)
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = False
            OutFn = "Vermutliche Quelle: " & If(e.Exception.TargetSite Is Nothing, "", e.Exception.TargetSite.DeclaringType.FullName & "." & e.Exception.TargetSite.Name) & vbCrLf &
                    "Meldung: " & e.Exception.Message & vbCrLf & vbCrLf & e.Exception.ToString
            Try
                ScreenS = SessionTemp & "Screenshot.png"
                Using Bild As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
                    Graphics.FromImage(Bild).CopyFromScreen(0, 0, 0, 0, Bild.Size)
                    Bild.Save(ScreenS, Imaging.ImageFormat.Png)
                End Using
            Catch ex As Exception
                ScreenS = ""
            End Try
            Call New Global.RenleLor.Fehlerbericht().ShowDialog()
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            DateitypenEnde = True
            If Dateitypen.IsAlive Then Dateitypen.Join()
            If SaveLicDB Then WP.SaveLicInDB()
            WP.DBLogout()
            If DelCurrentUserSettings Then
                GBFF.DeleteFile(SessionTemp & "CurrentUserSettings.xml", False, False)
                Dim Conn As New OleDb.OleDbConnection(oConnConStr)
                Conn.Open()
                Dim Loeschen As New OleDb.OleDbCommand("DELETE FROM Settings WHERE Entry=?", Conn)
                Loeschen.Parameters.AddWithValue("@Entry", "Setting." & GBDB.Remove_Sonderzeichen(WPUser.Loginname, True, 220, False) & "." & GBDB.Remove_Sonderzeichen(Computer.Name, True, 0, False))
                Loeschen.ExecuteNonQuery()
                Conn.Close()
            End If
            If RestartNormal Or RestartAsAdmin Then
                Process.Start(New ProcessStartInfo(Global.System.Windows.Forms.Application.ExecutablePath) With {.Verb = If(RestartAsAdmin, "runas", "")})
            End If
        End Sub

    End Class

End Namespace
