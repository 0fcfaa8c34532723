' Fills and populates the settings dialog. Load does the quick setup: it centers the form, adjusts
' the font, creates the OleDb connection and picks the start page, then enables tmr_Load. The
' timer tick fills the colour, colour-scheme, CPU-core and priority lists and only then calls
' Einstellungen_Laden. That order matters because Einstellungen_Laden selects list indexes and
' matches core checkbox Tags, so it needs those lists to exist. The navigation buttons stand in
' for the hidden tab headers, and FormClosing closes the connection created in Load.
Imports System.Management
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports GB_Helper
Imports GB_Helper.GBFunc

Partial Public Class frm_Einstellungen
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "DB"
#End Region

    ' Gibt alle offenen Datenbank-Verbindungen frei
    Private Sub frm_Referenzliste_FormClosing(ByVal sender As Object, _
                      ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                      Handles Me.FormClosing
        ' Any error from Close is swallowed, so closing the form is never blocked; this also
        ' covers mConn still being Nothing if Load never ran.
        Try
            mConn.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only light setup happens here; the list filling and loading of stored values run later in
    ''' tmr_Load_Tick, after this handler has returned and the timer fires.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load

        '# Das Fenster zentrieren
        Me.CenterToParent()

        '# Schriftgröße des Fenster anpassen (nach Systemsteuerung - Anzeige)
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then
            ' Only font heights outside 14 to 16 are adjusted; for example 13 or 17 triggers the
            ' adjustment, while 14, 15 and 16 leave the form unchanged.
            GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        End If

        '# Sprachtexte aktualisieren
        setLangTexte()

        '# Hintergrund-Farbe setzen
        Me.BackColor = Color.WhiteSmoke

        '# DB-Connection anlegen
        mConn = New System.Data.OleDb.OleDbConnection(oConnConStr)

        '# Super-Tooltipps anlegen
        CreateSupertooltipps()

        '# Tabsteuerung ausblenden
        TabControl1.TabsVisible = False

        '# Tabuswahl setzen
        Select Case OptStartenMit

            ' OptStartenMit 1 opens the archive page and any other value opens the general page;
            ' setting Checked raises that button's CheckedChanged handler, which selects the tab
            ' page.
            Case 1 : btn_Archivieren.Checked = True
            Case Else : btn_Allgemein.Checked = True

        End Select

        '# Timer starten
        tmr_Load.Enabled = True

    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so the tick body runs once; the colour dropdowns are
        ' built here because Einstellungen_Laden later looks up the stored colour names in them.
        tmr_Load.Enabled = False

        '# Farbpicker
        BuildColorDropdown(cbo_FarbeCompressed, False)
        BuildColorDropdown(cbo_FarbeEncrypted, False)
        BuildColorDropdown(cbo_FarbeHidden, False)
        BuildColorDropdown(cbo_FarbeSystem, False)

        '# Das Allgemeine Panel aufklappen
        ExpandablePanel_Allgemein.Expanded = True
        ' The general panel is opened at a fixed height of 307, while the panels below are
        ' collapsed.
        ExpandablePanel_Allgemein.Height = 307

        ' Panels einklappen
        ExpandablePanel_WordExcel.Expanded = False
        ExpandablePanel_TextDateien.Expanded = False
        ExpandablePanel_PDF.Expanded = False
        ExpandablePanel_Bilder.Expanded = False
        ExpandablePanel_ID3.Expanded = False
        ExpandablePanel_AudioCD.Expanded = False

        ' Die ComboBox für das Farbschema füllen
        Dim cfItem1, cfItem2, cfItem3, cfItem4 As DevComponents.Editors.ComboItem

        ' The order of the four items fixes the index mapping that Einstellungen_Laden relies on:
        ' 0 is Blau, 1 Schwarz, 2 Silber, 3 Blau/Silber, and CUsettings.ColorSchema 1 to 3 selects
        ' the same index, anything else index 0.
        With Me.cbo_Farbschema
            .BeginUpdate()
            ' Alle Item aus der ComboBox entfernen
            .Items.Clear()
            .ItemHeight = 18

            cfItem1 = New DevComponents.Editors.ComboItem
            With cfItem1
                .Text = LangTxt(1329) ' "Blau"
                .Image = My.Resources.Windows_Fahne_16
                .TextAlignment = StringAlignment.Near ' Align (left) the text in the cell
                .TextLineAlignment = StringAlignment.Center
            End With

            cfItem2 = New DevComponents.Editors.ComboItem
            With cfItem2
                .Text = LangTxt(1330) ' "Schwarz"
                .Image = My.Resources.Windows_Fahne_16
                .TextAlignment = StringAlignment.Near ' Align (left) the text in the cell
                .TextLineAlignment = StringAlignment.Center
            End With

            cfItem3 = New DevComponents.Editors.ComboItem
            With cfItem3
                .Text = LangTxt(1331) ' "Silber"
                .Image = My.Resources.Windows_Fahne_16
                .TextAlignment = StringAlignment.Near
                .TextLineAlignment = StringAlignment.Center
            End With

            cfItem4 = New DevComponents.Editors.ComboItem
            With cfItem4
                .Text = LangTxt(1332) '"Blau/Silber"
                .Image = My.Resources.Windows_Fahne_16
                .TextAlignment = StringAlignment.Near
                .TextLineAlignment = StringAlignment.Center
            End With

            ' Die neuen Elemente zur ComboBox hinzufügen
            .Items.Add(cfItem1)
            .Items.Add(cfItem2)
            .Items.Add(cfItem3)
            .Items.Add(cfItem4)

            .EndUpdate()
        End With

        ' Das Panel mit den Items für die Prozessoren füllen
        Dim item As DevComponents.DotNetBar.CheckBoxItem
        With ItemPanel_CPUCores
            .BeginUpdate()
            .Items.Clear()

            ' One checkbox is created per core in CPU_Cores; with zero or fewer cores the loop
            ' does not run and the panel stays empty.
            For i As Integer = 0 To CPU_Cores - 1

                item = New DevComponents.DotNetBar.CheckBoxItem()

                With item
                    .TextColor = Color.Black
                    .Text = LangTxt(1333) & " " & Format((i + 1), "")
                    ' The Tag holds the core's bit value as text, 2^i formatted without decimals:
                    ' core index 0 gives "1", index 3 gives "8". Einstellungen_Laden compares
                    ' against the same formatted string, so both formats must stay identical.
                    .Tag = Format((2 ^ i), "###########0")
                    .Checked = False
                End With

                ' Checked is set to False before the handler is attached, so creating the item
                ' raises nothing; the later Checked = True in Einstellungen_Laden does raise it,
                ' while LoadComplete is still False.
                AddHandler item.CheckedChanged, AddressOf Me.CPUCheckBox_CheckStateChanged
                .Items.Add(item)

            Next

            .EndUpdate()
        End With

        ' Das ComboBox für die Prioritätsstufe füllen
        With cbo_ProzessPrio
            .BeginUpdate()
            ' The priority list is a plain object collection of four language texts; their
            ' positions are what the priority mapping in Einstellungen_Laden refers to.
            Dim iItems As ComboBox.ObjectCollection = .Items

            iItems.Clear()
            iItems.Add(LangTxt(1334))
            iItems.Add(LangTxt(1335))
            iItems.Add(LangTxt(1336))
            iItems.Add(LangTxt(1337))

            ' Index 1 is only a default; Einstellungen_Laden overwrites it from
            ' GlobalSettings.ProzessPrioritaet.
            .SelectedIndex = 1
            .EndUpdate()
        End With

        ' Die eingestellten Parameter laden
        Einstellungen_Laden()

        ' Timer für die freie Speicherkapazität starten
        Timer1.Enabled = True

        ' LoadComplete is set last, after every control holds its stored value.
        LoadComplete = True

    End Sub

    ''' <summary>
    ''' Cancel only closes the form; FormClosing then closes mConn.
    ''' </summary>
    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each navigation handler acts only when its button becomes checked, so unchecking the
    ''' previous button does not change the page.
    ''' </summary>
    Private Sub btn_Allgemein_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Allgemein.CheckedChanged
        If btn_Allgemein.Checked = True Then
            TabControl1.SelectedTab = Tab_Allgemein
        End If
    End Sub

    Private Sub btn_Darstellung_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Darstellung.CheckedChanged
        If btn_Darstellung.Checked = True Then
            TabControl1.SelectedTab = Tab_Darstellung
        End If
    End Sub

    Private Sub btn_Archivieren_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Archivieren.CheckedChanged
        If btn_Archivieren.Checked = True Then
            ' The archive button leads to Tab_Archivieren2.
            TabControl1.SelectedTab = Tab_Archivieren2
        End If
    End Sub

    Private Sub btn_Datenbank_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Datenbank.CheckedChanged
        If btn_Datenbank.Checked = True Then
            TabControl1.SelectedTab = Tab_Datenbank
        End If
    End Sub

    Private Sub btn_Erweitert_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Erweitert.CheckedChanged
        If btn_Erweitert.Checked = True Then
            TabControl1.SelectedTab = Tab_Erweitert
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored user and global settings into the controls. It must run after
    ''' tmr_Load_Tick has filled the lists, and it reads admin rights only once, at the start.
    ''' </summary>
    Private Sub Einstellungen_Laden()

        ' Prüfen ob Adminrechte vorhanden sind
        Dim bHasAdminPriv = WindowsAdministratorRights()

        ' LabelX3 is hidden by default and shown again only in the Lite block below.
        LabelX3.Visible = False

        ' Die Lite-Version ausfiltern
        If ProductSetting.EditionTyp = GB_Helper.EdiTp.Lite Then

            ' Die Checkboxen ausschalten
            CUsettings.Archivieren.Disable_CAB = True
            ' The Lite branch overwrites the in-memory CUsettings flags before the controls are
            ' loaded further down. For example, Disable_ZIP = True later makes
            ' chk_Zip_Ordner.Checked = Not True = False.
            CUsettings.Archivieren.Disable_RAR = True
            CUsettings.Archivieren.Disable_ZIP = True

            CUsettings.Archivieren.Disable_PDF = True
            CUsettings.Archivieren.Disable_XLS = True

            CUsettings.Archivieren.Read_EXE_Icon = False
            CUsettings.Archivieren.Read_ICO_Icon = False

            ' Die Checkboxen optisch ausgrauen
            chk_CAB_Ordner.Enabled = False
            chk_CAB_Ordner.TextColor = Color.Gray
            ' The suffix is appended to the current text each time this method runs.
            chk_CAB_Ordner.Text &= "  *)"

            chk_RAR_Ordner.Enabled = False
            chk_RAR_Ordner.TextColor = Color.Gray
            chk_RAR_Ordner.Text &= "  *)"

            chk_Zip_Ordner.Enabled = False
            chk_Zip_Ordner.TextColor = Color.Gray
            chk_Zip_Ordner.Text &= "  *)"

            ' The ZIP password checkbox is greyed like the others but gets no suffix.
            chk_Disable_ZippPwd.Enabled = False
            chk_Disable_ZippPwd.TextColor = Color.Gray

            chk_Archivieren_PDF.Enabled = False
            chk_Archivieren_PDF.TextColor = Color.Gray
            chk_Archivieren_PDF.Text &= "  *)"
            ' These numeric fields stay disabled: lines further down set
            ' Num_Archivieren_PDF.Enabled from chk_Archivieren_PDF.Checked, which is False because
            ' Disable_PDF was forced to True.
            Num_Archivieren_PDF.Enabled = False
            Num_Archivieren_minPDF.Enabled = False

            chk_Archivieren_XLS.Enabled = False
            chk_Archivieren_XLS.TextColor = Color.Gray
            chk_Archivieren_XLS.Text &= "  *)"
            Num_Archivieren_XLS.Enabled = False
            Num_Archivieren_minExcel.Enabled = False

            chk_ReadEXEIco.Enabled = False
            chk_ReadEXEIco.TextColor = Color.Gray
            chk_ReadEXEIco.Text &= "  *)"

            chk_ReadICOIco.Enabled = False
            chk_ReadICOIco.TextColor = Color.Gray
            chk_ReadICOIco.Text &= "  *)"

            ' Die nicht verfügbaren Register ausgrauen
            LabelX35.ForeColor = Color.Gray
            LabelX39.ForeColor = Color.Gray
            LabelX3.Visible = True

        End If

        ' Die Einstellungen im "Updates" - Register laden	
        chk_UpdateService.Checked = GlobalSettings.DisableAutoupdateSearch
        ' The checkbox shows the disable flag directly, so checked means automatic update search
        ' is off; only administrators may change it.
        chk_UpdateService.Enabled = bHasAdminPriv

        ' Die Einstellungen im register "Datenbank" laden --------------------------------------------------------
        PanelAdminNeeded1.Visible = Not bHasAdminPriv
        ' Without admin rights both hint panels appear and the priority, core, database and
        ' license controls below are disabled.
        PanelAdminNeeded2.Visible = Not bHasAdminPriv

        cbo_ProzessPrio.Enabled = bHasAdminPriv
        ItemPanel_CPUCores.Enabled = bHasAdminPriv
        btn_DBVerschieben.Enabled = bHasAdminPriv
        btn_AndereDB.Enabled = bHasAdminPriv
        btn_DB_Optimierung.Enabled = bHasAdminPriv

        If bHasAdminPriv = False Then
            btn_LizAendern.Enabled = False
            ' The license button text gets the LangTxt(1338) suffix appended.
            btn_LizAendern.Text &= LangTxt(1338)
        End If

        ' Die Einstellungen im "Suchen" - Register laden----------------------------------------------------------
        ' einstellen ob die markierten Dateien geöffnet oder die Ordner angezeigt werden sollen
        If CUsettings.Suchen.DoubleClickOpenFile = True Then
            ' The two double-click options are always set as opposites, so exactly one is checked.
            chk_Suchopt_OpenFile.Checked = True
            chk_Suchopt_ShowFile.Checked = False
        Else
            chk_Suchopt_OpenFile.Checked = False
            chk_Suchopt_ShowFile.Checked = True
        End If

        ' Prozess Prio anzeigen
        Select Case GlobalSettings.ProzessPrioritaet
            ' The stored priority maps to list positions out of order: 3 to 0, 1 to 2, 2 to 3, and
            ' any other value, including 0, to 1.
            Case 3 : cbo_ProzessPrio.SelectedIndex = 0
            Case 1 : cbo_ProzessPrio.SelectedIndex = 2
            Case 2 : cbo_ProzessPrio.SelectedIndex = 3
            Case Else : cbo_ProzessPrio.SelectedIndex = 1
        End Select

        ' welche Prozessoren werden verwendet
        Dim item As DevComponents.DotNetBar.CheckBoxItem
        ' CPUCores is a bit mask with bit i for core i+1. For example, CPUCores = 5 (binary 101):
        ' i = 0 gives 5 And 1 = 1, so core 1 is checked; i = 1 gives 0; i = 2 gives 4, so core 3
        ' is checked. Bits at or above CPU_Cores are ignored.
        For i As Integer = 0 To CPU_Cores - 1

            If (GlobalSettings.CPUCores And (2 ^ i)) = 2 ^ i Then

                ' Every item is scanned and matched by its Tag text rather than by position.
                For x As Integer = 0 To ItemPanel_CPUCores.Items.Count - 1
                    item = ItemPanel_CPUCores.Items.Item(x)

                    If item.Tag = Format((2 ^ i), "###########0") Then
                        item.Checked = True
                    End If
                Next

            End If

        Next

        '# Das DB Verzeichnis anzeigen
        txt_DBOrdner.Text = GlobalSettings.Ordner_Datenbank
        ' The database folder is shown only; it cannot be typed into here.
        txt_DBOrdner.ReadOnly = True

        ' Die Einstellungen im register "Darstellung" laden	------------------------------------------------------
        chk_WarnungGefDateitypen.Checked = Not CUsettings.NoHintDangerFile
        chk_DisableTooltipps.Checked = CUsettings.ToolTipps.DisabledAll

        ' Den Namen des ausgewählten Farbschema anzeigen
        Select Case CUsettings.ColorSchema
            ' The attribute colour lookups that follow use FindStringExact; any exception from
            ' them is swallowed, leaving that combo's selection as it was.
            Case 1 : cbo_Farbschema.SelectedIndex = 1
            Case 2 : cbo_Farbschema.SelectedIndex = 2
            Case 3 : cbo_Farbschema.SelectedIndex = 3
            Case Else : cbo_Farbschema.SelectedIndex = 0
        End Select

        'Compressed
        Try : cbo_FarbeCompressed.SelectedIndex = cbo_FarbeCompressed.FindStringExact(CUsettings.FMain.AttrFarbe_Compressed) : Catch ex As Exception : End Try
        'Encrypted
        Try : cbo_FarbeEncrypted.SelectedIndex = cbo_FarbeEncrypted.FindStringExact(CUsettings.FMain.AttrFarbe_Encrypted) : Catch ex As Exception : End Try
        'Hidden
        Try : cbo_FarbeHidden.SelectedIndex = cbo_FarbeHidden.FindStringExact(CUsettings.FMain.AttrFarbe_Hidden) : Catch ex As Exception : End Try
        'System
        Try : cbo_FarbeSystem.SelectedIndex = cbo_FarbeSystem.FindStringExact(CUsettings.FMain.AttrFarbe_System) : Catch ex As Exception : End Try


        ' Die Einstellungen im register "Archivieren" laden	----------------------------------------------------
        chk_Disable_ZippPwd.Checked = CUsettings.Archivieren.DisablePWDFrage
        ' MutiThreading_Disabled is inverted, so checked means multithreading is on.
        chk_Arch_MutiThread.Checked = Not CUsettings.Archivieren.MutiThreading_Disabled
        chk_ReadEXEIco.Checked = CUsettings.Archivieren.Read_EXE_Icon
        chk_ReadICOIco.Checked = CUsettings.Archivieren.Read_ICO_Icon

        ' The CD-Text and Freedb checkboxes are likewise inverted disable flags.
        chk_AudioCD_CDText.Checked = Not CUsettings.Archivieren.DisableAudioCDCDText
        chk_AudioCD_Freedb.Checked = Not CUsettings.Archivieren.DisableAudioCDFreedb

        'Archivieren - Einstellungen
        Num_Archivieren_DOC.Value = CUsettings.Archivieren.DOC_Length
        Num_Archivieren_PIC.Value = CUsettings.Archivieren.PIC_Size
        Num_Archivieren_TXT.Value = CUsettings.Archivieren.TXT_Length
        Num_Archivieren_XLS.Value = CUsettings.Archivieren.XLS_Rows

        chk_Archivieren_DOC.Checked = Not CUsettings.Archivieren.Disable_DOC
        chk_Archivieren_PIC.Checked = Not CUsettings.Archivieren.Disable_PIC
        chk_Archivieren_TXT.Checked = Not CUsettings.Archivieren.Disable_TXT
        chk_Archivieren_XLS.Checked = Not CUsettings.Archivieren.Disable_XLS

        chk_Archivieren_PDF.Checked = Not CUsettings.Archivieren.Disable_PDF
        Num_Archivieren_PDF.Value = CUsettings.Archivieren.PDF_Length
        ' Each numeric field is enabled only while its type's checkbox is checked, which keeps the
        ' Lite-forced PDF and XLS fields disabled.
        Num_Archivieren_PDF.Enabled = chk_Archivieren_PDF.Checked

        Num_Archivieren_DOC.Enabled = chk_Archivieren_DOC.Checked
        Num_Archivieren_PIC.Enabled = chk_Archivieren_PIC.Checked
        Num_Archivieren_TXT.Enabled = chk_Archivieren_TXT.Checked
        Num_Archivieren_XLS.Enabled = chk_Archivieren_XLS.Checked

        chk_Archivieren_ID3Tag.Checked = Not CUsettings.Archivieren.Disable_ID3Tag

        ' Einstellungen für den Thread
        SliderArchivierenPrioritaet.Value = CUsettings.Archivieren.ProcessPrio

        'Compressed Archivieren
        chk_Zip_Ordner.Checked = Not CUsettings.Archivieren.Disable_ZIP
        chk_RAR_Ordner.Checked = Not CUsettings.Archivieren.Disable_RAR
        chk_CAB_Ordner.Checked = Not CUsettings.Archivieren.Disable_CAB

        Num_Archivieren_maxMB.Value = CUsettings.Archivieren.MaxMB

        ' Min. Größe der Dateien 
        Num_Archivieren_minBild.Value = CUsettings.Archivieren.minSize_Bild
        ' The Excel and PDF minimum sizes are still loaded in Lite, but their fields stay disabled
        ' because nothing here re-enables them.
        Num_Archivieren_minExcel.Value = CUsettings.Archivieren.minSize_Excel
        Num_Archivieren_minID3.Value = CUsettings.Archivieren.minSize_ID3
        Num_Archivieren_minPDF.Value = CUsettings.Archivieren.minSize_PDF
        Num_Archivieren_minTXT.Value = CUsettings.Archivieren.minSize_TXT
        Num_Archivieren_minWord.Value = CUsettings.Archivieren.minSize_Word

    End Sub

End Class
