Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Archiving a folder with frm_Archivieren as a licensed edition does it; the Lite edition, without a licence, keeps
''' the folder button off (LiteSperrtOrdnerUndFestplatten). The folder is one at the second level (/tmp/name), which
''' the folder button takes as the share \\tmp\name\.
''' </summary>
Public Class ArchivierenTests
    Implements IDisposable

    Private ReadOnly Quelle As String = "/tmp/RenleLorArchiv_" & Guid.NewGuid.ToString("N").Substring(0, 8) & "/"

    Public Sub New()
        Starten()
        ProductSetting.EditionTyp = EdiTp.Standard
        ' The options' smallest file sizes for previews, as a user sets them.
        CUsettings.Archivieren.minSize_TXT = 0
        CUsettings.Archivieren.minSize_Bild = 0
        CUsettings.Archivieren.minSize_ID3 = 0
        CUsettings.Archivieren.minSize_Word = 0
        CUsettings.Archivieren.Disable_ZIP = False
        Directory.CreateDirectory(Quelle & "Unterordner")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ProductSetting.EditionTyp = EdiTp.Lite
        Directory.Delete(Quelle, True)
    End Sub

    <Fact>
    Public Sub OrdnerWirdMitDetailsArchiviert()
        File.WriteAllText(Quelle & "Brief.txt", "Hallo Archiv")
        File.WriteAllText(Quelle & "Unterordner/Notiz.txt", "Unten")
        Using Bild As New Bitmap(40, 30)
            Bild.Save(Quelle & "Bild.png", Imaging.ImageFormat.Png)
        End Using
        File.WriteAllBytes(Quelle & "Lied.mp3", Mp3("Testlied", "Tester"))
        File.WriteAllText(Quelle & "Bericht.rtf", "{\rtf1\ansi Hallo Word}")
        Using Zip As New Ionic.Zip.ZipFile
            Zip.AddEntry("Innen.txt", "Im Zip")
            Zip.Save(Quelle & "Daten.zip")
        End Using
        Dim Fenster As frm_Archivieren = Oeffnen()
        OrdnerWaehlen(Fenster)
        Warten(Function() Fenster.btn_OK.Enabled)
        Dim KateID As String = Nothing
        Beantworten(Of frm_NeueKategorie)(Function(Dialog)
                                                Dialog.txt_Bezeichnung.Text = "Archivtest " & Quelle
                                                Dialog.btn_OK.PerformClick()
                                                KateID = NeuKateID
                                                Return True
                                            End Function)
        Fenster.cbo_Kategorie.SelectedIndex = Fenster.cbo_Kategorie.Items.Count - 1
        Dim DiskID As String = Feld(Fenster, "currDiskID")
        Fenster.txt_Bezeichnung.Text = "Testarchiv"
        Fenster.btn_OK.PerformClick()
        Warten(Function() Fenster.IsDisposed)

        Assert.Equal({"Testarchiv|\\tmp\" & Quelle.Split("/"c)(2) & "\|" & KateID}, Zeilen("RenleLor_DB", "SELECT DiskBezeichnung, OrigDriveLetter, KateID FROM DiskList WHERE DiskID='" & DiskID & "'"))
        Assert.Equal({"\|Bericht.rtf|Hallo Word|1", "\|Bild.png|40|30|1", "\|Brief.txt|Hallo Archiv|1", "\|Lied.mp3|Testlied|Tester|128|0", "\Daten.zip\|Innen.txt|Im Zip|1", "\Unterordner\|Notiz.txt|Unten|1"},
                     Zeilen(DiskID, "SELECT Ordner, Dateiname, CASE Extens WHEN 'png' THEN PicW || '|' || PicH WHEN 'mp3' THEN ID3Title || '|' || ID3Artist || '|' || ID3Bitrate ELSE SuchIndex END, PrevExist FROM DiskFiles ORDER BY Ordner, Dateiname"))
        ' The folder list and the previews, as the main window takes them from the disc's archives.
        Dim Nmmr As String = Zeilen(DiskID, "SELECT Nmmr FROM DiskFiles WHERE Dateiname='Brief.txt'")(0)
        WP.Entpacke_AusExtended(DiskID, "Folder.lst", 2)
        WP.Entpacke_AusExtended(DiskID, Nmmr & ".txt", 3)
        Assert.Contains(DiskID & ":\Daten.zip\", File.ReadAllText(CacheOrdner & "Media\" & DiskID & "\Folder.lst"))
        Assert.Equal("Hallo Archiv", File.ReadAllText(CacheOrdner & "Media\" & DiskID & "\" & Nmmr & ".txt"))
        Assert.True(File.Exists(GlobalSettings.Ordner_Datenbank & DiskID & ".DSC3extended1"))
    End Sub

    <Fact>
    Public Sub AbgebrochenerScanSpeichertNichts()
        File.WriteAllText(Quelle & "Brief.txt", "Hallo Archiv")
        Dim Vorher As Object = Wert("SELECT COUNT(*) FROM DiskList")
        Dim Fenster As frm_Archivieren = Oeffnen()
        OrdnerWaehlen(Fenster)
        Assert.Same(Fenster.Tab_Daten, Fenster.TabControl1.SelectedTab)
        Fenster.btn_EinlesenAbbrechen.PerformClick()
        Warten(Function() Fenster.TabControl1.SelectedTab Is Fenster.Tab_Nix AndAlso Fenster.ItemPanel1.Enabled)
        Assert.False(Fenster.btn_OK.Enabled)
        Fenster.Close()
        Assert.Equal(Vorher, Wert("SELECT COUNT(*) FROM DiskList"))
    End Sub

    <Fact>
    Public Sub ZipMitKennwortWirdNachEingabeGelesen()
        Using Zip As New Ionic.Zip.ZipFile With {.Password = "geheim"}
            Zip.AddEntry("Innen.txt", "Verschlossen")
            Zip.Save(Quelle & "Geheim.zip")
        End Using
        Dim Fenster As frm_Archivieren = Oeffnen()
        Beantworten(Of frm_ZippPwd)(Function(Dialog)
                                          If Not Dialog.btn_OK.Enabled Then Return False
                                          Dialog.TextBox1.Text = "geheim"
                                          Dialog.btn_OK.PerformClick()
                                          Return True
                                      End Function)
        OrdnerWaehlen(Fenster)
        Warten(Function() Fenster.btn_OK.Enabled)
        Dim DiskID As String = Feld(Fenster, "currDiskID")
        Fenster.btn_OK.PerformClick()
        Warten(Function() Fenster.IsDisposed)
        Assert.Equal({"\Geheim.zip\|Innen.txt|Verschlossen|1"}, Zeilen(DiskID, "SELECT Ordner, Dateiname, SuchIndex, PrevExist FROM DiskFiles"))
    End Sub

    <Fact>
    Public Sub ZipUnterordnerWerdenArchiviertUndPfadNachAussenNicht()
        Using Zip As New Ionic.Zip.ZipFile
            Zip.AddEntry("Innen.txt", "Oben")
            Zip.AddEntry("Innen/Unter.txt", "Unten")
            Zip.AddEntry("../Aussen.txt", "Draussen")
            Zip.Save(Quelle & "Archiv.zip")
        End Using
        Dim Fenster As frm_Archivieren = Oeffnen()
        OrdnerWaehlen(Fenster)
        Warten(Function() Fenster.btn_OK.Enabled)
        Dim DiskID As String = Feld(Fenster, "currDiskID")
        Fenster.btn_OK.PerformClick()
        Warten(Function() Fenster.IsDisposed)
        Assert.Equal({"\Archiv.zip\|Innen.txt", "\Archiv.zip\Innen\|Unter.txt"}, Zeilen(DiskID, "SELECT Ordner, Dateiname FROM DiskFiles ORDER BY Ordner"))
    End Sub

    ''' <summary>Needs the CDDB stand-in on its port (check.sh starts it), which holds the made-up disc 20027b03.</summary>
    <Fact>
    Public Sub AudioCDOrdnerWirdMitCddbTitelnArchiviert()
        ' Track files as Windows shows an audio CD: start sector and length in frames (1/75 s).
        Dim Tracks(,) As Integer = {{0, 13500}, {13500, 16125}, {29625, 18000}}
        For i As Integer = 0 To 2
            Dim Cda(43) As Byte
            Text.Encoding.ASCII.GetBytes("RIFF" & ChrW(36) & vbNullChar & vbNullChar & vbNullChar & "CDDA").CopyTo(Cda, 0)
            Cda(22) = CByte(i + 1)
            BitConverter.GetBytes(Tracks(i, 0)).CopyTo(Cda, 28)
            BitConverter.GetBytes(Tracks(i, 1)).CopyTo(Cda, 32)
            File.WriteAllBytes(Quelle & "Track0" & (i + 1) & ".cda", Cda)
        Next
        Dim Fenster As frm_Archivieren = Oeffnen()
        OrdnerWaehlen(Fenster)
        Warten(Function() Fenster.btn_OK.Enabled)
        Assert.Equal("Testalbum", Fenster.txt_AudioCD_Album.Text)
        Fenster.btn_OK.PerformClick()
        Warten(Function() Fenster.IsDisposed)
        Dim DiskID As String = Feld(Fenster, "currDiskID")
        Assert.Equal({"Testalbum|Testband|Rock|2001"}, Zeilen("RenleLor_DB", "SELECT ACAlbum, ACArtist, ACGenre, ACYear FROM DiskList WHERE DiskID='" & DiskID & "'"))
        Assert.Equal({"1|Erster Titel|3:00", "2|Zweiter Titel|3:35", "3|Dritter Titel|4:00"}, Zeilen(DiskID, "SELECT ACTrackNo, ACTitle, ACDuration FROM DiskFiles ORDER BY ACTrackNo"))
    End Sub

    <Fact>
    Public Sub LiteSperrtOrdnerUndFestplatten()
        ProductSetting.EditionTyp = EdiTp.Lite
        Dim Fenster As frm_Archivieren = Oeffnen()
        Assert.False(Fenster.btn_NetzwerkPfad.Enabled)
        Assert.All(Fenster.ItmC_Fixed.SubItems.OfType(Of DevComponents.DotNetBar.ButtonItem), Sub(Knopf) Assert.False(Knopf.Enabled))
        Fenster.Close()
    End Sub

    <Fact>
    Public Sub MiniFensterLaesstSichWaehrendDesScansZiehenUndZurueckholen()
        File.WriteAllText(Quelle & "Brief.txt", "Hallo Archiv")
        Dim Fenster As frm_Archivieren = Oeffnen()
        Dim Gross As Rectangle = Fenster.Bounds
        OrdnerWaehlen(Fenster)
        Fenster.btn_verkleinern.PerformClick()
        Assert.Equal(New Size(160, 100), Fenster.Size)
        Cursor.Position = Fenster.lbl_GadgetInfo.PointToScreen(New Point(5, 5))
        Aufrufen(Fenster.lbl_GadgetInfo, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Dim Vorher As Point = Fenster.Location
        Cursor.Position += New Size(30, 20)
        Aufrufen(Fenster.lbl_GadgetInfo, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 35, 25, 0))
        Assert.Equal(Vorher + New Size(30, 20), Fenster.Location)
        Fenster.btn_RostoreFrm.PerformClick()
        Assert.Equal(Gross, Fenster.Bounds)
        Warten(Function() Fenster.btn_OK.Enabled)
        Fenster.Close()
    End Sub

#Region "Hilfen"
    Private Shared Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(60)
        Do Until Bedingung() OrElse Now > Ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(Bedingung())
    End Sub

    Private Shared Function Feld(ByVal Fenster As frm_Archivieren, ByVal Name As String) As Object
        Return GetType(frm_Archivieren).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Fenster)
    End Function

    Private Shared Sub Aufrufen(ByVal Ziel As Object, ByVal Methode As String, ByVal Argument As EventArgs)
        Ziel.GetType.GetMethod(Methode, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ziel, {Argument})
    End Sub

    ''' <summary>Answers the next modal dialog of type T from a timer that runs in its message loop, once Antwort can.</summary>
    Private Shared Sub Beantworten(Of T As Form)(ByVal Antwort As Func(Of T, Boolean))
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick, Sub()
                                 Dim Dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(Form) Form.Modal)
                                 If Dialog IsNot Nothing AndAlso Antwort(Dialog) Then Uhr.Dispose()
                             End Sub
        Uhr.Start()
    End Sub

    ''' <summary>The archiving window as the main window's button opens it, once its set-up has run.</summary>
    Private Shared Function Oeffnen() As frm_Archivieren
        mindRevChecked = True
        Ausloesen(Hauptfenster.btn_Archivieren, "Click")
        Dim Fenster As frm_Archivieren = Application.OpenForms.OfType(Of frm_Archivieren).Last
        Warten(Function() Fenster.ItemPanel1.Enabled AndAlso Fenster.cbo_DriveIcon.Items.Count = 33)
        Return Fenster
    End Function

    ''' <summary>The folder button, with the folder picked in its dialog.</summary>
    Private Sub OrdnerWaehlen(ByVal Fenster As frm_Archivieren)
        Beantworten(Of Form)(Function(Dialog)
                                 Fenster.FolderBrowserDialog1.SelectedPath = Quelle.TrimEnd("/"c)
                                 Dialog.DialogResult = DialogResult.OK
                                 Return True
                             End Function)
        Ausloesen(Fenster.btn_NetzwerkPfad, "Click")
    End Sub

    ''' <summary>Rows of a database in the database folder (the main one or a disc's), their columns joined by "|".</summary>
    Private Shared Function Zeilen(ByVal Datenbank As String, ByVal Abfrage As String) As String()
        Dim Liste As New List(Of String)
        Using Db As New SqliteConnection("Data Source=" & Replace(GlobalSettings.Ordner_Datenbank & Datenbank & ".dscdb", "\", "/"))
            Db.Open()
            Using Leser As SqliteDataReader = New SqliteCommand(Abfrage, Db).ExecuteReader()
                While Leser.Read()
                    Liste.Add(String.Join("|", Enumerable.Range(0, Leser.FieldCount).Select(Function(i) Convert.ToString(Leser(i)))))
                End While
            End Using
        End Using
        Return Liste.ToArray
    End Function

    ''' <summary>An MP3 file: an ID3v2.3 tag with title and artist, and MPEG-1 Layer III frames at 128 kbit/s.</summary>
    Private Shared Function Mp3(ByVal Titel As String, ByVal Interpret As String) As Byte()
        Dim Tag As New List(Of Byte)
        For Each Rahmen As String() In {New String() {"TIT2", Titel}, New String() {"TPE1", Interpret}}
            Tag.AddRange(Text.Encoding.ASCII.GetBytes(Rahmen(0)))
            Tag.AddRange({0, 0, 0, CByte(Rahmen(1).Length + 1), 0, 0, 0})
            Tag.AddRange(Text.Encoding.ASCII.GetBytes(Rahmen(1)))
        Next
        Dim Datei As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("ID3"))
        Datei.AddRange({3, 0, 0, 0, 0, 0, CByte(Tag.Count)})
        Datei.AddRange(Tag)
        For i As Integer = 1 To 40
            Datei.AddRange({&HFF, &HFB, &H90, &H64})
            Datei.AddRange(New Byte(412) {})
        Next
        Return Datei.ToArray
    End Function
#End Region

End Class
