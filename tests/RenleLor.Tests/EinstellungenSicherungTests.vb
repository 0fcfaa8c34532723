''' <summary>
''' The options dialog, the backup and its restore, the import of an older catalogue and the compaction of the
''' databases, each through the dialog's own buttons and timers.
''' </summary>
Public Class EinstellungenSicherungTests

    Public Sub New()
        Starten()
        ' The dialogs are opened from the main window, which sets up the styles they change.
        If Not Hauptfenster.Visible Then Hauptfenster.Show()
        ' What the program saves as the machine's global settings stays in the tests' folder.
        Dim Feld As Reflection.FieldInfo = GetType(GB_Helper.Globals).GetField("Folders")
        Dim Ordner As GB_Helper.OrdnerPfade = CType(Feld.GetValue(Nothing), GB_Helper.OrdnerPfade)
        Ordner.Local_Machine.CommonAppData = Umgebung.Ordner
        Feld.SetValue(Nothing, Ordner)
    End Sub

    <Fact>
    Public Sub GespeicherteEinstellungenKommenNachDemNeuladenWieder()
        Dim F As New frm_Einstellungen
        F.Show()
        Warten(Function() F.Timer1.Enabled)
        F.chk_DisableTooltipps.Checked = Not F.chk_DisableTooltipps.Checked
        Dim Tooltipps As Boolean = F.chk_DisableTooltipps.Checked
        F.cbo_Farbschema.SelectedIndex = 1
        F.cbo_ProzessPrio.SelectedIndex = 2
        CType(F.ItemPanel_CPUCores.Items(0), DevComponents.DotNetBar.CheckBoxItem).Checked = False
        F.Num_Archivieren_maxMB.Value = 123
        F.btn_OK.PerformClick()
        Assert.True(F.IsDisposed)
        Assert.Equal(ProcessPriorityClass.Normal, Process.GetCurrentProcess.PriorityClass)
        Assert.Equal(DevComponents.DotNetBar.eStyle.Office2007Black, Hauptfenster.StyleManager1.ManagerStyle)

        GlobalSettings = New WP_Class1.GlobalSetting
        CUsettings = New WP_Class1.CUsetting
        GlobalSettings = WP.Load_Global_Settings()
        CUsettings = WP.Load_CU_Settings()
        Assert.Equal(1, GlobalSettings.ProzessPrioritaet)
        Assert.Equal(2 ^ CPU_Cores - 2, GlobalSettings.CPUCores)
        Assert.Equal(Tooltipps, CUsettings.ToolTipps.DisabledAll)
        Assert.Equal(DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black, CUsettings.ColorSchema)
        Assert.Equal(123, CUsettings.Archivieren.MaxMB)
    End Sub

    <Fact>
    Public Sub WiederhergestellteSicherungGibtKategorienUndDatentraegerZurueck()
        Dim DiskID As String = NeuerDatentraeger()
        Dim Vorher As String = Inhalt()
        Dim Sicherung As String = Umgebung.Ordner & "Sicherung.DSC3Backup"

        Dim B As New frm_Backup
        B.Show()
        Warten(Function() B.txt_Dateiname.Text <> "")
        B.txt_Dateiname.Text = Sicherung
        Beantworten()
        B.btn_Start.PerformClick()
        Warten(Function() B.IsDisposed)

        GBDB.Execute("DELETE FROM Kategorien")
        GBDB.Execute("DELETE FROM DiskList")
        File.Delete(GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb")
        Assert.NotEqual(Vorher, Inhalt())

        Dim R As New frm_Restore
        R.Show()
        R.txt_Dateiname.Text = Sicherung
        R.btn_Restore.PerformClick()
        Assert.Equal(DialogResult.OK, R.DialogResult)
        RenleLor.My.MyApplication.Vorbereiten(Umgebung.Ordner & "GlobalSettings.xml")

        Assert.Equal(Vorher, Inhalt())
        Assert.True(File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"))
    End Sub

    <Fact>
    Public Sub SicherungOhneDatenbankWirdAlsSchlechtMarkiert()
        Dim Datei As String = Umgebung.Ordner & "Falsch.DSC3Backup"
        File.WriteAllText(Umgebung.Ordner & "Notiz.txt", "keine Datenbank")
        Dim Archiv As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Datei))
        Call New Xceed.FileSystem.DiskFile(Umgebung.Ordner & "Notiz.txt").CopyTo(Archiv, True)
        Dim Vorher As String = Inhalt()

        Dim R As New frm_Restore
        R.Show()
        R.txt_Dateiname.Text = Datei
        Beantworten()
        R.btn_Restore.PerformClick()

        Assert.True(File.Exists(Datei & ".bad"))
        Assert.False(File.Exists(Datei))
        Assert.Equal("", GBReg.ReadString(HKey.HKCU, RegCu, "Restore", ""))
        Assert.Equal(Vorher, Inhalt())
        R.Close()
    End Sub

    <Fact>
    Public Sub AlterKatalogWirdEingelesen()
        ' The older catalogue: Category.dat (one name a line), Index.dat (a first line, then per disc: number, archive,
        ' type, drive type, name, category, tab-separated) and per disc an archive of text files.
        Dim Alt As String = Umgebung.Ordner & "Alt\"
        Directory.CreateDirectory(Alt & "Disk1\")
        File.WriteAllText(Alt & "Category.dat", "Filme aus Omas Keller" & vbCrLf)
        File.WriteAllText(Alt & "Index.dat", String.Join(vbCrLf, "0" & vbTab & "Index" & vbTab & "0" & vbTab & "0" & vbTab & "" & vbTab & "",
                                                         "1" & vbTab & "Disk1.EVLATRO" & vbTab & "0" & vbTab & "0" & vbTab & "Urlaub 2005" & vbTab & "Filme aus Omas Keller") & vbCrLf)
        File.WriteAllText(Alt & "Disk1\DateTime.txt", "12.05.2005" & vbCrLf & "14:30:00")
        File.WriteAllText(Alt & "Disk1\DriveInfo.txt", "TotalSpace" & vbTab & "700000000" & vbCrLf & "Volumelabel" & vbTab & "URLAUB")
        ' Path, size, 3 unused, date, attributes A D H R S C, 2 unused, type, preview, details.
        File.WriteAllText(Alt & "Disk1\FileFolder.txt", String.Join(vbCrLf,
            "D:\Filme\Strand.avi" & vbTab & "1048576" & vbTab & vbTab & vbTab & vbTab & "12.05.05 14:30:00" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & vbTab & vbTab & "",
            "D:\Filme\Morgen.avi" & vbTab & "1048576" & vbTab & vbTab & vbTab & vbTab & "12.05.05 9:45:30" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & vbTab & vbTab & "",
            "D:\Filme" & vbTab & "0" & vbTab & vbTab & vbTab & vbTab & "12.05.05 14:30:00" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & vbTab & vbTab & ""))
        Dim Archiv As New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(Alt & "Disk1.EVLATRO"))
        For Each Datei As String In Directory.GetFiles(Alt & "Disk1\")
            Call New Xceed.FileSystem.DiskFile(Datei).CopyTo(Archiv, True)
        Next
        GBReg.WriteString(HKey.HKLM, "Software\DordaVia\EvlaTro", "ArchivPfad0", Alt)

        Dim F As New frm_Import_DSC2
        F.Show()
        Warten(Function() F.btn_OK.Enabled)
        Beantworten()
        F.btn_OK.PerformClick()
        Assert.True(F.IsDisposed)

        GBReg.WriteString(HKey.HKLM, "Software\DordaVia\EvlaTro", "ArchivPfad0", "")
        Dim KateID As Object = Ausfuehren("", "SELECT KategorieID FROM Kategorien WHERE Bezeichnung=?", "Filme aus Omas Keller")
        Dim DiskID As Object = Ausfuehren("", "SELECT DiskID FROM DiskList WHERE DiskBezeichnung=? AND KateID=?", "Urlaub 2005", KateID)
        Assert.NotNull(DiskID)
        Assert.Equal("Strand.avi", Ausfuehren(DiskID, "SELECT Dateiname FROM DiskFiles WHERE Ordner=?", "\Filme\"))
        Assert.Equal(New Date(2005, 5, 12, 9, 45, 30), CDate(Ausfuehren(DiskID, "SELECT LastWrite FROM DiskFiles WHERE Dateiname=?", "Morgen.avi")))
    End Sub

    <Fact>
    Public Sub KomprimierenBehaeltDieZeilen()
        Dim DiskID As String = NeuerDatentraeger(300)
        Dim Datei As String = GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"
        Ausfuehren(DiskID, "DELETE FROM DiskFiles WHERE Nmmr > ?", 100)
        Dim Groesse As Long = New FileInfo(Datei).Length
        Dim Kategorien As Object = Wert("SELECT COUNT(*) FROM Kategorien")

        Dim F As New frm_Einstellungen
        F.Show()
        Warten(Function() F.Timer1.Enabled)
        F.btn_Datenbank.Checked = True
        F.btn_DB_Optimierung.PerformClick()
        F.Close()

        Assert.True(New FileInfo(Datei).Length < Groesse)
        Assert.Equal(Kategorien, Wert("SELECT COUNT(*) FROM Kategorien"))
        Assert.Equal(100L, CLng(Ausfuehren(DiskID, "SELECT COUNT(*) FROM DiskFiles")))
    End Sub

    ''' <summary>A category with a disc in it, the disc's database made from the program's template, with some files.</summary>
    Private Function NeuerDatentraeger(Optional ByVal Dateien As Integer = 1) As String
        Dim KateID As String = "k-" & Guid.NewGuid.ToString
        Dim DiskID As String = "{" & Guid.NewGuid.ToString & "}"
        Ausfuehren("", "INSERT INTO Kategorien (KategorieID, Bezeichnung, Sort) VALUES (?, ?, 0)", KateID, "Sicherung " & KateID)
        Ausfuehren("", "INSERT INTO DiskList (DiskID, internTyp, DrIcon, ArchivDatum, DiskBezeichnung, KateID) VALUES (?, 0, 0, ?, ?, ?)", DiskID, Now, "Scheibe", KateID)
        WP.Entpacke_AusTools("Disk.dscdb", GB_Helper.SessionTemp)
        File.Move(GB_Helper.SessionTemp & "Disk.dscdb", GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb")
        For i As Integer = 1 To Dateien
            Ausfuehren(DiskID, "INSERT INTO DiskFiles (DiskID, Nmmr, Dateiname, SuchIndex) VALUES (?, ?, ?, ?)", DiskID, i, "Datei" & i & ".txt", New String("x"c, 2000))
        Next
        Return DiskID
    End Function

    ''' <summary>
    ''' A statement with its values on the main database (DiskID "") or a disc's database, through the program's OLE DB
    ''' (its types share their names with the framework's, hence late bound); gives the first value.
    ''' </summary>
    Private Function Ausfuehren(ByVal DiskID As String, ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Object
        Dim Programm As Reflection.Assembly = GetType(frmMain).Assembly
        Dim Conn As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbConnection"),
                                                      If(DiskID = "", oConnConStr, Replace(Files_oConnConStr, "%DB%", GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb")))
        Conn.Open()
        Dim Cmd As Object = Activator.CreateInstance(Programm.GetType("System.Data.OleDb.OleDbCommand"), Befehl, Conn)
        For Each W As Object In Werte
            Cmd.Parameters.AddWithValue("?", W)
        Next
        Ausfuehren = Cmd.ExecuteScalar()
        Conn.Close()
    End Function

    ''' <summary>The categories and discs of the main database, as one text.</summary>
    Private Function Inhalt() As String
        Dim Text As String = ""
        For Each Abfrage As String In {"SELECT KategorieID, Bezeichnung, Sort FROM Kategorien ORDER BY KategorieID", "SELECT DiskID, DiskBezeichnung, KateID FROM DiskList ORDER BY DiskID"}
            Assert.True(GBDB.QueryDB(Abfrage))
            While oDBr.Read()
                Text &= oDBr(0) & "|" & oDBr(1) & "|" & oDBr(2) & vbLf
            End While
            oDBr.Close()
        Next
        Return Text
    End Function

    ''' <summary>Pumps the window messages until the condition holds (at most 60 seconds).</summary>
    Private Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(60)
        Do Until Bedingung()
            Assert.True(Now < Ende, "Zeit abgelaufen")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Answers the next message box (GBFunc.GBmsg) of the program with its default button, as a user would.</summary>
    Private Sub Beantworten()
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each Fenster As Form In Application.OpenForms
                                     If Fenster.GetType Is GetType(Form) AndAlso Fenster.AcceptButton IsNot Nothing Then
                                         Uhr.Dispose()
                                         Fenster.AcceptButton.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

End Class
