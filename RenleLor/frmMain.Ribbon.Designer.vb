Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Wegen der Anpassungsfähigkeit von Windows Form Designer muss dieser Code unbedingt genau hier stehen.
    'Änderungen können mit dem Windows Form Designer vorgenommen werden.  
    'Die Bearbeitung kann mit dem Code-Editor nur unmittelbar am Code erfolgen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'btn_DriveIcon09
        '
        Me.btn_DriveIcon09.Image = My.Resources.Resources.Drive09_32
        Me.btn_DriveIcon09.Name = "btn_DriveIcon09"
        Me.btn_DriveIcon09.Tag = "9"
        Me.btn_DriveIcon09.Text = "ButtonItem20"
        '
        'btn_DriveIcon10
        '
        Me.btn_DriveIcon10.Image = My.Resources.Resources.Drive10_32
        Me.btn_DriveIcon10.Name = "btn_DriveIcon10"
        Me.btn_DriveIcon10.Tag = "10"
        Me.btn_DriveIcon10.Text = "ButtonItem20"
        '
        'btn_DriveIcon11
        '
        Me.btn_DriveIcon11.Image = My.Resources.Resources.Drive11_32
        Me.btn_DriveIcon11.Name = "btn_DriveIcon11"
        Me.btn_DriveIcon11.Tag = "11"
        Me.btn_DriveIcon11.Text = "ButtonItem20"
        '
        'btn_DriveIcon12
        '
        Me.btn_DriveIcon12.Image = My.Resources.Resources.Drive12_32
        Me.btn_DriveIcon12.Name = "btn_DriveIcon12"
        Me.btn_DriveIcon12.Tag = "12"
        Me.btn_DriveIcon12.Text = "ButtonItem20"
        '
        'btn_DriveIcon13
        '
        Me.btn_DriveIcon13.Image = My.Resources.Resources.Drive13_32
        Me.btn_DriveIcon13.Name = "btn_DriveIcon13"
        Me.btn_DriveIcon13.Tag = "13"
        Me.btn_DriveIcon13.Text = "ButtonItem20"
        '
        'btn_DriveIcon14
        '
        Me.btn_DriveIcon14.Image = My.Resources.Resources.Drive14_32
        Me.btn_DriveIcon14.Name = "btn_DriveIcon14"
        Me.btn_DriveIcon14.Tag = "14"
        Me.btn_DriveIcon14.Text = "ButtonItem20"
        '
        'btn_DriveIcon15
        '
        Me.btn_DriveIcon15.Image = My.Resources.Resources.Drive15_32
        Me.btn_DriveIcon15.Name = "btn_DriveIcon15"
        Me.btn_DriveIcon15.Tag = "15"
        Me.btn_DriveIcon15.Text = "ButtonItem20"
        '
        'btn_DriveIcon16
        '
        Me.btn_DriveIcon16.Image = My.Resources.Resources.Drive16_32
        Me.btn_DriveIcon16.Name = "btn_DriveIcon16"
        Me.btn_DriveIcon16.Tag = "16"
        Me.btn_DriveIcon16.Text = "ButtonItem20"
        '
        'btn_DriveIcon17
        '
        Me.btn_DriveIcon17.Image = My.Resources.Resources.Drive17_32
        Me.btn_DriveIcon17.Name = "btn_DriveIcon17"
        Me.btn_DriveIcon17.Tag = "17"
        Me.btn_DriveIcon17.Text = "ButtonItem20"
        '
        'btn_DriveIcon18
        '
        Me.btn_DriveIcon18.Image = My.Resources.Resources.Drive18_32
        Me.btn_DriveIcon18.Name = "btn_DriveIcon18"
        Me.btn_DriveIcon18.Tag = "18"
        Me.btn_DriveIcon18.Text = "ButtonItem20"
        '
        'btn_DriveIcon19
        '
        Me.btn_DriveIcon19.Image = My.Resources.Resources.Drive19_32
        Me.btn_DriveIcon19.Name = "btn_DriveIcon19"
        Me.btn_DriveIcon19.Tag = "19"
        Me.btn_DriveIcon19.Text = "ButtonItem20"
        '
        'btn_DriveIcon20
        '
        Me.btn_DriveIcon20.Image = My.Resources.Resources.Drive20_32
        Me.btn_DriveIcon20.Name = "btn_DriveIcon20"
        Me.btn_DriveIcon20.Tag = "20"
        Me.btn_DriveIcon20.Text = "ButtonItem20"
        '
        'btn_DriveIcon21
        '
        Me.btn_DriveIcon21.Image = My.Resources.Resources.Drive21_32
        Me.btn_DriveIcon21.Name = "btn_DriveIcon21"
        Me.btn_DriveIcon21.Tag = "21"
        Me.btn_DriveIcon21.Text = "ButtonItem20"
        '
        'btn_DriveIcon22
        '
        Me.btn_DriveIcon22.Image = My.Resources.Resources.Drive22_32
        Me.btn_DriveIcon22.Name = "btn_DriveIcon22"
        Me.btn_DriveIcon22.Tag = "22"
        Me.btn_DriveIcon22.Text = "ButtonItem20"
        '
        'btn_DriveIcon23
        '
        Me.btn_DriveIcon23.Image = My.Resources.Resources.Drive23_32
        Me.btn_DriveIcon23.Name = "btn_DriveIcon23"
        Me.btn_DriveIcon23.Tag = "23"
        Me.btn_DriveIcon23.Text = "ButtonItem20"
        '
        'btn_DriveIcon24
        '
        Me.btn_DriveIcon24.Image = My.Resources.Resources.Drive24_32
        Me.btn_DriveIcon24.Name = "btn_DriveIcon24"
        Me.btn_DriveIcon24.Tag = "24"
        Me.btn_DriveIcon24.Text = "ButtonItem20"
        '
        'btn_DriveIcon25
        '
        Me.btn_DriveIcon25.Image = My.Resources.Resources.Drive25_32
        Me.btn_DriveIcon25.Name = "btn_DriveIcon25"
        Me.btn_DriveIcon25.Tag = "25"
        Me.btn_DriveIcon25.Text = "ButtonItem20"
        '
        'btn_DriveIcon26
        '
        Me.btn_DriveIcon26.Image = My.Resources.Resources.Drive26_32
        Me.btn_DriveIcon26.Name = "btn_DriveIcon26"
        Me.btn_DriveIcon26.Tag = "26"
        Me.btn_DriveIcon26.Text = "ButtonItem20"
        '
        'btn_DriveIcon27
        '
        Me.btn_DriveIcon27.Image = My.Resources.Resources.Drive27_32
        Me.btn_DriveIcon27.Name = "btn_DriveIcon27"
        Me.btn_DriveIcon27.Tag = "27"
        Me.btn_DriveIcon27.Text = "ButtonItem20"
        '
        'btn_DriveIcon28
        '
        Me.btn_DriveIcon28.Image = My.Resources.Resources.Drive28_32
        Me.btn_DriveIcon28.Name = "btn_DriveIcon28"
        Me.btn_DriveIcon28.Tag = "28"
        Me.btn_DriveIcon28.Text = "ButtonItem20"
        '
        'btn_DriveIcon29
        '
        Me.btn_DriveIcon29.Image = My.Resources.Resources.Drive29_32
        Me.btn_DriveIcon29.Name = "btn_DriveIcon29"
        Me.btn_DriveIcon29.Tag = "29"
        Me.btn_DriveIcon29.Text = "ButtonItem20"
        '
        'btn_DriveIcon30
        '
        Me.btn_DriveIcon30.Image = My.Resources.Resources.Drive30_32
        Me.btn_DriveIcon30.Name = "btn_DriveIcon30"
        Me.btn_DriveIcon30.Tag = "30"
        Me.btn_DriveIcon30.Text = "ButtonItem20"
        '
        'btn_DriveIcon31
        '
        Me.btn_DriveIcon31.Image = My.Resources.Resources.Drive31_32
        Me.btn_DriveIcon31.Name = "btn_DriveIcon31"
        Me.btn_DriveIcon31.Tag = "31"
        Me.btn_DriveIcon31.Text = "ButtonItem20"
        '
        'btn_DriveIcon32
        '
        Me.btn_DriveIcon32.Image = My.Resources.Resources.Drive32_32
        Me.btn_DriveIcon32.Name = "btn_DriveIcon32"
        Me.btn_DriveIcon32.Tag = "31"
        Me.btn_DriveIcon32.Text = "ButtonItem20"
        '
        'btn_DriveIcon_Aktuelles
        '
        Me.btn_DriveIcon_Aktuelles.BeginGroup = True
        Me.btn_DriveIcon_Aktuelles.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DriveIcon_Aktuelles.Image = My.Resources.Resources.Drive07_32
        Me.btn_DriveIcon_Aktuelles.Name = "btn_DriveIcon_Aktuelles"
        Me.btn_DriveIcon_Aktuelles.Tag = "32"
        Me.btn_DriveIcon_Aktuelles.Text = "Original Symbol"
        '
        'btn_DriveIcon33
        '
        Me.btn_DriveIcon33.BeginGroup = True
        Me.btn_DriveIcon33.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DriveIcon33.Image = My.Resources.Resources.Open_Folder_32
        Me.btn_DriveIcon33.Name = "btn_DriveIcon33"
        Me.btn_DriveIcon33.Tag = "33"
        Me.btn_DriveIcon33.Text = "Eigenes Symbol..."
        '
        'btn_DTLoeschen
        '
        Me.btn_DTLoeschen.AlternateShortCutText = "Umschalt+Entf"
        Me.btn_DTLoeschen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DTLoeschen.Image = My.Resources.Resources.Loeschen_24
        Me.btn_DTLoeschen.Name = "btn_DTLoeschen"
        Me.btn_DTLoeschen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.ShiftDel)
        Me.btn_DTLoeschen.SubItemsExpandWidth = 14
        Me.btn_DTLoeschen.Text = "Datenträger &löschen"
        '
        'RibbonBar_Filter
        '
        Me.RibbonBar_Filter.AutoOverflowEnabled = False
        Me.RibbonBar_Filter.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Filter.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Filter.ContainerControlProcessDialogKey = True
        Me.RibbonBar_Filter.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar_Filter.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DateiFilterAnAus2})
        Me.RibbonBar_Filter.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar_Filter.Location = New System.Drawing.Point(393, 0)
        Me.RibbonBar_Filter.Name = "RibbonBar_Filter"
        Me.RibbonBar_Filter.Size = New System.Drawing.Size(105, 95)
        Me.RibbonBar_Filter.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar_Filter.TabIndex = 3
        Me.RibbonBar_Filter.Text = "&Filter"
        Me.RibbonBar_Filter.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Filter.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_DateiFilterAnAus2
        '
        Me.btn_DateiFilterAnAus2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DateiFilterAnAus2.Image = My.Resources.Resources.Filter7_32
        Me.btn_DateiFilterAnAus2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_DateiFilterAnAus2.Name = "btn_DateiFilterAnAus2"
        Me.btn_DateiFilterAnAus2.SubItemsExpandWidth = 14
        Me.btn_DateiFilterAnAus2.Text = "<font size='9'><span width='90' align='center'>Datei-&Filter<br/><b>ausschalten</" & _
            "b></span></font>"
        '
        'RibbonBar4
        '
        Me.RibbonBar4.AutoOverflowEnabled = False
        Me.RibbonBar4.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.ContainerControlProcessDialogKey = True
        Me.RibbonBar4.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ErweiterteSuche})
        Me.RibbonBar4.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar4.Location = New System.Drawing.Point(298, 0)
        Me.RibbonBar4.Name = "RibbonBar4"
        Me.RibbonBar4.Size = New System.Drawing.Size(95, 95)
        Me.RibbonBar4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar4.TabIndex = 7
        Me.RibbonBar4.Text = "&Suche"
        Me.RibbonBar4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar4.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_ErweiterteSuche
        '
        Me.btn_ErweiterteSuche.AlternateShortCutText = "F3 oder Strg+F"
        Me.btn_ErweiterteSuche.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_ErweiterteSuche.ClickAutoRepeat = True
        Me.btn_ErweiterteSuche.Image = My.Resources.Resources.Lupe_Blau_32
        Me.btn_ErweiterteSuche.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_ErweiterteSuche.Name = "btn_ErweiterteSuche"
        Me.btn_ErweiterteSuche.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F3)
        Me.btn_ErweiterteSuche.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlF)
        Me.btn_ErweiterteSuche.SubItemsExpandWidth = 14
        Me.btn_ErweiterteSuche.Text = "<font size='9'><span width='80' align='center'>Erweiterte<br/>&Suche...</span></f" & _
            "ont>"
        '
        'RibbonBar_Kategorien
        '
        Me.RibbonBar_Kategorien.AutoOverflowEnabled = False
        Me.RibbonBar_Kategorien.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Kategorien.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Kategorien.ContainerControlProcessDialogKey = True
        Me.RibbonBar_Kategorien.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar_Kategorien.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Kategorie_Neu, Me.btn_Kategorie_Umbenennen, Me.btn_Kategorie_Loeschen})
        Me.RibbonBar_Kategorien.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.RibbonBar_Kategorien.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar_Kategorien.Location = New System.Drawing.Point(141, 0)
        Me.RibbonBar_Kategorien.Name = "RibbonBar_Kategorien"
        Me.RibbonBar_Kategorien.Size = New System.Drawing.Size(157, 95)
        Me.RibbonBar_Kategorien.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar_Kategorien.TabIndex = 2
        Me.RibbonBar_Kategorien.Text = "&Kategorien"
        Me.RibbonBar_Kategorien.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar_Kategorien.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_Kategorie_Neu
        '
        Me.btn_Kategorie_Neu.AlternateShortCutText = "Strg+N"
        Me.btn_Kategorie_Neu.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Kategorie_Neu.Image = My.Resources.Resources.Kategorie_Neu_16
        Me.btn_Kategorie_Neu.Name = "btn_Kategorie_Neu"
        Me.btn_Kategorie_Neu.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlN)
        Me.btn_Kategorie_Neu.SubItemsExpandWidth = 14
        Me.btn_Kategorie_Neu.Text = "<b>&Neue</b> Kategorie"
        '
        'btn_Kategorie_Umbenennen
        '
        Me.btn_Kategorie_Umbenennen.AlternateShortCutText = "F2"
        Me.btn_Kategorie_Umbenennen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Kategorie_Umbenennen.Image = My.Resources.Resources.Editieren_16
        Me.btn_Kategorie_Umbenennen.Name = "btn_Kategorie_Umbenennen"
        Me.btn_Kategorie_Umbenennen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F2)
        Me.btn_Kategorie_Umbenennen.SubItemsExpandWidth = 14
        Me.btn_Kategorie_Umbenennen.Text = "Kategorie &umbenennen"
        '
        'btn_Kategorie_Loeschen
        '
        Me.btn_Kategorie_Loeschen.AlternateShortCutText = "Strg+Entf"
        Me.btn_Kategorie_Loeschen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Kategorie_Loeschen.CanCustomize = False
        Me.btn_Kategorie_Loeschen.Image = My.Resources.Resources.Loeschen_16
        Me.btn_Kategorie_Loeschen.Name = "btn_Kategorie_Loeschen"
        Me.btn_Kategorie_Loeschen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlDel)
        Me.btn_Kategorie_Loeschen.SubItemsExpandWidth = 14
        Me.btn_Kategorie_Loeschen.Text = "Ka&tegorie löschen"
        '
        'RibbonBar1
        '
        Me.RibbonBar1.AutoOverflowEnabled = False
        Me.RibbonBar1.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.ContainerControlProcessDialogKey = True
        Me.RibbonBar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Archivieren})
        Me.RibbonBar1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar1.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar1.Name = "RibbonBar1"
        Me.RibbonBar1.Size = New System.Drawing.Size(138, 95)
        Me.RibbonBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar1.TabIndex = 0
        Me.RibbonBar1.Text = "&Neuer Datenträger"
        Me.RibbonBar1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar1.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_Archivieren
        '
        Me.btn_Archivieren.AlternateShortCutText = "F4"
        Me.btn_Archivieren.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Archivieren.Image = My.Resources.Resources.Neuer_Datentraeger_48
        Me.btn_Archivieren.Name = "btn_Archivieren"
        Me.btn_Archivieren.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F4)
        Me.btn_Archivieren.SubItemsExpandWidth = 14
        Me.btn_Archivieren.Text = "Datenträger<br/>dem Archiv<br/><b>&hinzufügen...</b>"
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar7)
        Me.RibbonPanel3.Controls.Add(Me.RibbonBar5)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 0)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(1167, 149)
        Me.RibbonPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.TabIndex = 3
        Me.RibbonPanel3.Visible = False
        '
        'RibbonBar7
        '
        Me.RibbonBar7.AutoOverflowEnabled = False
        Me.RibbonBar7.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar7.ContainerControlProcessDialogKey = True
        Me.RibbonBar7.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ImportDSC2})
        Me.RibbonBar7.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar7.Location = New System.Drawing.Point(256, 0)
        Me.RibbonBar7.Name = "RibbonBar7"
        Me.RibbonBar7.Size = New System.Drawing.Size(140, 92)
        Me.RibbonBar7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar7.TabIndex = 1
        Me.RibbonBar7.Text = "Import"
        Me.RibbonBar7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar7.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_ImportDSC2
        '
        Me.btn_ImportDSC2.AlternateShortCutText = "F7"
        Me.btn_ImportDSC2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_ImportDSC2.Image = My.Resources.Resources.DSC2ico_32
        Me.btn_ImportDSC2.Name = "btn_ImportDSC2"
        Me.btn_ImportDSC2.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F7)
        Me.btn_ImportDSC2.SubItemsExpandWidth = 14
        Me.btn_ImportDSC2.Text = "<b>EvlaTro 2.0</b><br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenbank<br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&importier" & _
            "en..."
        '
        'RibbonBar5
        '
        Me.RibbonBar5.AutoOverflowEnabled = False
        Me.RibbonBar5.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.ContainerControlProcessDialogKey = True
        Me.RibbonBar5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Backup, Me.btn_Restore})
        Me.RibbonBar5.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.RibbonBar5.Location = New System.Drawing.Point(3, 0)
        Me.RibbonBar5.Name = "RibbonBar5"
        Me.RibbonBar5.Size = New System.Drawing.Size(251, 92)
        Me.RibbonBar5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RibbonBar5.TabIndex = 0
        Me.RibbonBar5.Text = "Datensicherung"
        Me.RibbonBar5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar5.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_Backup
        '
        Me.btn_Backup.AlternateShortCutText = "F11"
        Me.btn_Backup.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Backup.Image = My.Resources.Resources.Datensicherung_32
        Me.btn_Backup.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Backup.Name = "btn_Backup"
        Me.btn_Backup.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F11)
        Me.btn_Backup.SubItemsExpandWidth = 14
        Me.btn_Backup.Text = "Daten&sicherung..."
        '
        'btn_Restore
        '
        Me.btn_Restore.BeginGroup = True
        Me.btn_Restore.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Restore.Image = My.Resources.Resources.DatenWiederherstellung_32
        Me.btn_Restore.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Restore.Name = "btn_Restore"
        Me.btn_Restore.SubItemsExpandWidth = 14
        Me.btn_Restore.Text = "Daten&wiederherstellung..."
        '
        'Office2007StartButton1
        '
        Me.Office2007StartButton1.AlternateShortCutText = "F10"
        Me.Office2007StartButton1.AutoExpandOnClick = True
        Me.Office2007StartButton1.CanCustomize = False
        Me.Office2007StartButton1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.Office2007StartButton1.Image = My.Resources.Resources.MainIcon_16
        Me.Office2007StartButton1.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.Office2007StartButton1.ImagePaddingHorizontal = 0
        Me.Office2007StartButton1.ImagePaddingVertical = 0
        Me.Office2007StartButton1.Name = "Office2007StartButton1"
        Me.Office2007StartButton1.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F10)
        Me.Office2007StartButton1.ShowSubItems = False
        Me.Office2007StartButton1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.menuFileContainer})
        Me.Office2007StartButton1.Text = "&Menü"
        '
        'menuFileContainer
        '
        Me.menuFileContainer.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.menuFileContainer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.menuFileContainer.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.menuFileContainer.Name = "menuFileContainer"
        Me.menuFileContainer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.menuFileTwoColumnContainer, Me.menuFileBottomContainer})
        '
        'menuFileTwoColumnContainer
        '
        Me.menuFileTwoColumnContainer.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.menuFileTwoColumnContainer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.menuFileTwoColumnContainer.ItemSpacing = 0
        Me.menuFileTwoColumnContainer.Name = "menuFileTwoColumnContainer"
        Me.menuFileTwoColumnContainer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.menuFileItems, Me.menuFileMRU})
        '
        'menuFileItems
        '
        Me.menuFileItems.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.menuFileItems.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.menuFileItems.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.menuFileItems.MinimumSize = New System.Drawing.Size(120, 0)
        Me.menuFileItems.Name = "menuFileItems"
        Me.menuFileItems.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Archivieren2, Me.btn_ErweiterteSuche2, Me.btn_Backup2, Me.btn_Restore3, Me.ItemContainer2, Me.btn_ImportDSC22})
        '
        'btn_Archivieren2
        '
        Me.btn_Archivieren2.AlternateShortCutText = "F4"
        Me.btn_Archivieren2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Archivieren2.Image = My.Resources.Resources.Neuer_Datentraeger_32
        Me.btn_Archivieren2.Name = "btn_Archivieren2"
        Me.btn_Archivieren2.SubItemsExpandWidth = 24
        Me.btn_Archivieren2.Text = "Datenträger dem<br/>Archiv <b>hinzufügen...</b>"
        '
        'btn_ErweiterteSuche2
        '
        Me.btn_ErweiterteSuche2.BeginGroup = True
        Me.btn_ErweiterteSuche2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_ErweiterteSuche2.Image = My.Resources.Resources.Lupe_Blau_32
        Me.btn_ErweiterteSuche2.Name = "btn_ErweiterteSuche2"
        Me.btn_ErweiterteSuche2.SubItemsExpandWidth = 24
        Me.btn_ErweiterteSuche2.Text = "Erweiterte<br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Suche..."
        '
        'btn_Backup2
        '
        Me.btn_Backup2.BeginGroup = True
        Me.btn_Backup2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Backup2.Image = My.Resources.Resources.Datensicherung_32
        Me.btn_Backup2.Name = "btn_Backup2"
        Me.btn_Backup2.SubItemsExpandWidth = 24
        Me.btn_Backup2.Text = "Datensicherung..."
        '
        'btn_Restore3
        '
        Me.btn_Restore3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Restore3.Image = My.Resources.Resources.DatenWiederherstellung_32
        Me.btn_Restore3.Name = "btn_Restore3"
        Me.btn_Restore3.SubItemsExpandWidth = 24
        Me.btn_Restore3.Text = "Datenwiederherstellung..."
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1, Me.btn_Drucken2})
        '
        'LabelItem1
        '
        Me.LabelItem1.BeginGroup = True
        Me.LabelItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.0!)
        Me.LabelItem1.Name = "LabelItem1"
        '
        'btn_Drucken2
        '
        Me.btn_Drucken2.BeginGroup = True
        Me.btn_Drucken2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Drucken2.Image = My.Resources.Resources.DruckenExport_60x32
        Me.btn_Drucken2.Name = "btn_Drucken2"
        Me.btn_Drucken2.SubItemsExpandWidth = 24
        Me.btn_Drucken2.Text = "Drucken und exportieren..."
        '
        'btn_ImportDSC22
        '
        Me.btn_ImportDSC22.BeginGroup = True
        Me.btn_ImportDSC22.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_ImportDSC22.Image = My.Resources.Resources.DSC2ico_32
        Me.btn_ImportDSC22.Name = "btn_ImportDSC22"
        Me.btn_ImportDSC22.SubItemsExpandWidth = 24
        Me.btn_ImportDSC22.Text = "<b>EvlaTro 2.0</b><br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenbank importieren..."
        '
        'menuFileMRU
        '
        Me.menuFileMRU.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer"
        Me.menuFileMRU.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.menuFileMRU.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.menuFileMRU.MinimumSize = New System.Drawing.Size(180, 0)
        Me.menuFileMRU.Name = "menuFileMRU"
        Me.menuFileMRU.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Hilfethemen2, Me.btn_Updateservice, Me.btn_About, Me.ItemContainer3})
        '
        'btn_Hilfethemen2
        '
        Me.btn_Hilfethemen2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Hilfethemen2.Image = My.Resources.Resources.Hilfe_32
        Me.btn_Hilfethemen2.Name = "btn_Hilfethemen2"
        Me.btn_Hilfethemen2.Text = "Hilfethemen..."
        '
        'btn_Updateservice
        '
        Me.btn_Updateservice.AlternateShortCutText = "F12"
        Me.btn_Updateservice.BeginGroup = True
        Me.btn_Updateservice.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Updateservice.Image = My.Resources.Resources.UpdateService_32
        Me.btn_Updateservice.Name = "btn_Updateservice"
        Me.btn_Updateservice.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.F12)
        Me.btn_Updateservice.Text = "Jetzt nach<br/><b>kostenlosen Updates</b> suchen..."
        '
        'btn_About
        '
        Me.btn_About.BeginGroup = True
        Me.btn_About.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_About.Image = My.Resources.Resources.Info_32
        Me.btn_About.Name = "btn_About"
        Me.btn_About.Text = "Über EvlaTro v3..."
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "Office2007StatusBarBackground2"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_RestartAdmin})
        '
        'btn_RestartAdmin
        '
        Me.btn_RestartAdmin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_RestartAdmin.Image = My.Resources.Resources.UAC_Shield_32
        Me.btn_RestartAdmin.Name = "btn_RestartAdmin"
        Me.btn_RestartAdmin.Text = "EvlaTro v3 mit<br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<b>Administratoren-Rechten</b><br/>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "neu star" & _
            "ten"
        '
        'menuFileBottomContainer
        '
        Me.menuFileBottomContainer.BackgroundStyle.Class = "RibbonFileMenuBottomContainer"
        Me.menuFileBottomContainer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.menuFileBottomContainer.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Far
        Me.menuFileBottomContainer.Name = "menuFileBottomContainer"
        Me.menuFileBottomContainer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Sprache, Me.btn_Optionen, Me.btn_Beenden})
        '
        'btn_Sprache
        '
        Me.btn_Sprache.AutoExpandOnClick = True
        Me.btn_Sprache.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_Sprache.Image = My.Resources.Resources.flag_germany
        Me.btn_Sprache.Name = "btn_Sprache"
        Me.btn_Sprache.PopupSide = DevComponents.DotNetBar.ePopupSide.Left
        Me.btn_Sprache.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Sprache_Deutsch, Me.btn_Sprache_Englisch})
        Me.btn_Sprache.Text = "ButtonItem1"
        '
        'btn_Sprache_Deutsch
        '
        Me.btn_Sprache_Deutsch.Checked = True
        Me.btn_Sprache_Deutsch.Image = My.Resources.Resources.flag_germany
        Me.btn_Sprache_Deutsch.Name = "btn_Sprache_Deutsch"
        Me.btn_Sprache_Deutsch.OptionGroup = "Sprache"
        Me.btn_Sprache_Deutsch.Text = "Deutsch"
        '
        'btn_Sprache_Englisch
        '
        Me.btn_Sprache_Englisch.Image = My.Resources.Resources.flag_uk
        Me.btn_Sprache_Englisch.Name = "btn_Sprache_Englisch"
        Me.btn_Sprache_Englisch.OptionGroup = "Sprache"
        Me.btn_Sprache_Englisch.Text = "English"
        '
        'btn_Optionen
        '
        Me.btn_Optionen.AlternateShortCutText = "Strg+E"
        Me.btn_Optionen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Optionen.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_Optionen.Image = My.Resources.Resources.Einstellungen_16
        Me.btn_Optionen.Name = "btn_Optionen"
        Me.btn_Optionen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlE)
        Me.btn_Optionen.SubItemsExpandWidth = 24
        Me.btn_Optionen.Text = "&Einstellungen..."
        '
        'btn_Beenden
        '
        Me.btn_Beenden.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Beenden.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_Beenden.Image = My.Resources.Resources.Beenden_24x18
        Me.btn_Beenden.Name = "btn_Beenden"
        Me.btn_Beenden.SubItemsExpandWidth = 24
        Me.btn_Beenden.Text = "Beenden"
        '
        'RibbonTabItem1
        '
        Me.RibbonTabItem1.Checked = True
        Me.RibbonTabItem1.Name = "RibbonTabItem1"
        Me.RibbonTabItem1.Panel = Me.RibbonPanel1
        Me.RibbonTabItem1.Text = "&Allgemein"
        '
        'RibbonTabItem3
        '
        Me.RibbonTabItem3.Name = "RibbonTabItem3"
        Me.RibbonTabItem3.Panel = Me.RibbonPanel3
        Me.RibbonTabItem3.Text = "&Datensicherung und Import"
        '
        'lbl_Debug_Info
        '
        Me.lbl_Debug_Info.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Debug_Info.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.lbl_Debug_Info.Name = "lbl_Debug_Info"
        Me.lbl_Debug_Info.Text = "LabelItem1"
        Me.lbl_Debug_Info.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lbl_Debug_Info.Visible = False
        Me.lbl_Debug_Info.Width = 200
        '
        'btn_Sprache2
        '
        Me.btn_Sprache2.AutoExpandOnClick = True
        Me.btn_Sprache2.Image = My.Resources.Resources.flag_germany
        Me.btn_Sprache2.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_Sprache2.Name = "btn_Sprache2"
        Me.btn_Sprache2.PopupSide = DevComponents.DotNetBar.ePopupSide.Left
        Me.btn_Sprache2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Sprache_Deutsch2, Me.btn_Sprache_Englisch2})
        Me.btn_Sprache2.Text = "ButtonItem1"
        '
        'btn_Sprache_Deutsch2
        '
        Me.btn_Sprache_Deutsch2.Checked = True
        Me.btn_Sprache_Deutsch2.Image = My.Resources.Resources.flag_germany
        Me.btn_Sprache_Deutsch2.Name = "btn_Sprache_Deutsch2"
        Me.btn_Sprache_Deutsch2.OptionGroup = "Sprache2"
        Me.btn_Sprache_Deutsch2.Text = "Deutsch"
        '
        'btn_Sprache_Englisch2
        '
        Me.btn_Sprache_Englisch2.Image = My.Resources.Resources.flag_uk
        Me.btn_Sprache_Englisch2.Name = "btn_Sprache_Englisch2"
        Me.btn_Sprache_Englisch2.OptionGroup = "Sprache2"
        Me.btn_Sprache_Englisch2.Text = "English"
        '
        'btn_Hilfethemen
        '
        Me.btn_Hilfethemen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_Hilfethemen.Image = My.Resources.Resources.Hilfe_161
        Me.btn_Hilfethemen.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.btn_Hilfethemen.Name = "btn_Hilfethemen"
        Me.btn_Hilfethemen.Text = "Hilfethemen..."
        '
        'btn_Archivieren3
        '
        Me.btn_Archivieren3.AlternateShortCutText = "F4"
        Me.btn_Archivieren3.Image = My.Resources.Resources.Neuer_Datentraeger_16
        Me.btn_Archivieren3.Name = "btn_Archivieren3"
        Me.btn_Archivieren3.Text = "ButtonItem1"
        '
        'btn_ErweiterteSuche3
        '
        Me.btn_ErweiterteSuche3.AlternateShortCutText = "F3"
        Me.btn_ErweiterteSuche3.Image = My.Resources.Resources.Lupe_Blau_16
        Me.btn_ErweiterteSuche3.Name = "btn_ErweiterteSuche3"
        Me.btn_ErweiterteSuche3.Text = "ButtonItem1"
        '
        'btn_Backup3
        '
        Me.btn_Backup3.AlternateShortCutText = "F11"
        Me.btn_Backup3.Image = My.Resources.Resources.Datensicherung_16
        Me.btn_Backup3.Name = "btn_Backup3"
        Me.btn_Backup3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Backup4, Me.btn_Restore2})
        Me.btn_Backup3.Text = "ButtonItem1"
        '
        'btn_Backup4
        '
        Me.btn_Backup4.Image = My.Resources.Resources.Datensicherung_16
        Me.btn_Backup4.Name = "btn_Backup4"
        Me.btn_Backup4.Text = "Datensicherung..."
        '
        'btn_Restore2
        '
        Me.btn_Restore2.Image = My.Resources.Resources.DatenWiederherstellung_16
        Me.btn_Restore2.Name = "btn_Restore2"
        Me.btn_Restore2.Text = "Datenwiederherstellung..."
        '
        'btn_Updateservice2
        '
        Me.btn_Updateservice2.AlternateShortCutText = "F12"
        Me.btn_Updateservice2.Image = My.Resources.Resources.UpdateService_16
        Me.btn_Updateservice2.Name = "btn_Updateservice2"
        Me.btn_Updateservice2.Text = "ButtonItem1"
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Kontext_Kategorien, Me.Kontext_Datentraeger, Me.Kontext_OrdnerTree, Me.Kontext_OrdnerListe, Me.Kontext_Dateiliste, Me.Kontext_Datei, Me.Kontext_Anderer, Me.Kontext_OrdnerDateien})
        Me.ContextMenuBar1.Location = New System.Drawing.Point(372, 4)
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Size = New System.Drawing.Size(756, 25)
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ContextMenuBar1.TabIndex = 2
        Me.ContextMenuBar1.TabStop = False
        Me.ContextMenuBar1.Text = "ContextMenuBar1"
        '
        'Kontext_Kategorien
        '
        Me.Kontext_Kategorien.AutoExpandOnClick = True
        Me.Kontext_Kategorien.Name = "Kontext_Kategorien"
        Me.Kontext_Kategorien.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu_Kategorie_Neu, Me.mnu_Kategorie_Umbenennen, Me.mnu_Kategorie_Loeschen})
        Me.Kontext_Kategorien.Text = "Kategorien"
        '
        'mnu_Kategorie_Neu
        '
        Me.mnu_Kategorie_Neu.Image = My.Resources.Resources.Kategorie_Neu_16
        Me.mnu_Kategorie_Neu.Name = "mnu_Kategorie_Neu"
        Me.mnu_Kategorie_Neu.Text = "<b>Neue</b> Kategorie"
        '
        'mnu_Kategorie_Umbenennen
        '
        Me.mnu_Kategorie_Umbenennen.Image = My.Resources.Resources.Editieren_16
        Me.mnu_Kategorie_Umbenennen.Name = "mnu_Kategorie_Umbenennen"
        Me.mnu_Kategorie_Umbenennen.Text = "Kategorie umbenennen"
        '
        'mnu_Kategorie_Loeschen
        '
        Me.mnu_Kategorie_Loeschen.BeginGroup = True
        Me.mnu_Kategorie_Loeschen.Image = My.Resources.Resources.Loeschen_16
        Me.mnu_Kategorie_Loeschen.Name = "mnu_Kategorie_Loeschen"
        Me.mnu_Kategorie_Loeschen.Text = "Kategorie löschen"
        '
        'Kontext_Datentraeger
        '
        Me.Kontext_Datentraeger.AutoExpandOnClick = True
        Me.Kontext_Datentraeger.Name = "Kontext_Datentraeger"
        Me.Kontext_Datentraeger.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu_DriveIcon, Me.mnu_DTLoeschen, Me.mnu_MoveToKate, Me.btn_RefreshThisTree, Me.btn_AlleDatentraegerMarkieren, Me.Mnu_DrInfo})
        Me.Kontext_Datentraeger.Text = "Datentraeger"
        '
        'mnu_DriveIcon
        '
        Me.mnu_DriveIcon.Name = "mnu_DriveIcon"
        Me.mnu_DriveIcon.Text = "Datenträger-Symbol ändern..."
        '
        'mnu_DTLoeschen
        '
        Me.mnu_DTLoeschen.BeginGroup = True
        Me.mnu_DTLoeschen.Image = My.Resources.Resources.Loeschen_16
        Me.mnu_DTLoeschen.Name = "mnu_DTLoeschen"
        Me.mnu_DTLoeschen.Text = "Datenträger löschen"
        '
        'mnu_MoveToKate
        '
        Me.mnu_MoveToKate.AutoExpandOnClick = True
        Me.mnu_MoveToKate.BeginGroup = True
        Me.mnu_MoveToKate.Name = "mnu_MoveToKate"
        Me.mnu_MoveToKate.Text = "Verschieben in Kategorie..."
        '
        'btn_RefreshThisTree
        '
        Me.btn_RefreshThisTree.BeginGroup = True
        Me.btn_RefreshThisTree.Image = My.Resources.Resources.Refresh_Blau_16
        Me.btn_RefreshThisTree.Name = "btn_RefreshThisTree"
        Me.btn_RefreshThisTree.Text = "Ordnerstruktur neu laden"
        '
        'btn_AlleDatentraegerMarkieren
        '
        Me.btn_AlleDatentraegerMarkieren.AlternateShortCutText = "Strg+A"
        Me.btn_AlleDatentraegerMarkieren.BeginGroup = True
        Me.btn_AlleDatentraegerMarkieren.Name = "btn_AlleDatentraegerMarkieren"
        Me.btn_AlleDatentraegerMarkieren.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.btn_AlleDatentraegerMarkieren.Text = "Alle markieren"
        '
        'Mnu_DrInfo
        '
        Me.Mnu_DrInfo.BeginGroup = True
        Me.Mnu_DrInfo.Image = My.Resources.Resources.Info_16
        Me.Mnu_DrInfo.Name = "Mnu_DrInfo"
        Me.Mnu_DrInfo.Text = "Datenträger Information..."
        '
        'Kontext_OrdnerTree
        '
        Me.Kontext_OrdnerTree.AutoExpandOnClick = True
        Me.Kontext_OrdnerTree.Name = "Kontext_OrdnerTree"
        Me.Kontext_OrdnerTree.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnu_OrdnerLoeschen})
        Me.Kontext_OrdnerTree.Text = "OrdnerTree"
        '
        'mnu_OrdnerLoeschen
        '
        Me.mnu_OrdnerLoeschen.Image = My.Resources.Resources.Loeschen_16
        Me.mnu_OrdnerLoeschen.Name = "mnu_OrdnerLoeschen"
        Me.mnu_OrdnerLoeschen.Text = "Ordner aus Archivdatei löschen"
        '
        'Kontext_OrdnerListe
        '
        Me.Kontext_OrdnerListe.AutoExpandOnClick = True
        Me.Kontext_OrdnerListe.Name = "Kontext_OrdnerListe"
        Me.Kontext_OrdnerListe.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_OrdnerOeffnen, Me.mnu_OrdnerLoeschen2})
        Me.Kontext_OrdnerListe.Text = "OrdnerListe"
        '
        'btn_OrdnerOeffnen
        '
        Me.btn_OrdnerOeffnen.Image = My.Resources.Resources.Open_Folder_16
        Me.btn_OrdnerOeffnen.Name = "btn_OrdnerOeffnen"
        Me.btn_OrdnerOeffnen.Text = "<b>Öffnen</b>"
        '
        'mnu_OrdnerLoeschen2
        '
        Me.mnu_OrdnerLoeschen2.BeginGroup = True
        Me.mnu_OrdnerLoeschen2.Image = My.Resources.Resources.Loeschen_16
        Me.mnu_OrdnerLoeschen2.Name = "mnu_OrdnerLoeschen2"
        Me.mnu_OrdnerLoeschen2.Text = "Ordner aus Archivdatei löschen"
        '
        'Kontext_Dateiliste
        '
        Me.Kontext_Dateiliste.AutoExpandOnClick = True
        Me.Kontext_Dateiliste.Name = "Kontext_Dateiliste"
        Me.Kontext_Dateiliste.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DateiOeffnen, Me.btn_DateiLoeschen})
        Me.Kontext_Dateiliste.Text = "Dateiliste"
        '
        'btn_DateiOeffnen
        '
        Me.btn_DateiOeffnen.Image = My.Resources.Resources.Open_Folder_16
        Me.btn_DateiOeffnen.Name = "btn_DateiOeffnen"
        Me.btn_DateiOeffnen.Text = "<b>Öffnen, bzw. starten...</b>"
        '
        'btn_DateiLoeschen
        '
        Me.btn_DateiLoeschen.BeginGroup = True
        Me.btn_DateiLoeschen.Image = My.Resources.Resources.Loeschen_16
        Me.btn_DateiLoeschen.Name = "btn_DateiLoeschen"
        Me.btn_DateiLoeschen.Text = "Datei aus Archivdatei löschen"
        '
        'Kontext_Datei
        '
        Me.Kontext_Datei.AutoExpandOnClick = True
        Me.Kontext_Datei.Name = "Kontext_Datei"
        Me.Kontext_Datei.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_OpenFile, Me.btn_Gehezu1})
        Me.Kontext_Datei.Text = "Kontext_Datei"
        '
        'btn_OpenFile
        '
        Me.btn_OpenFile.Image = My.Resources.Resources.Open_Folder_16
        Me.btn_OpenFile.Name = "btn_OpenFile"
        Me.btn_OpenFile.Text = "<b>Datei öffnen</b>"
        '
        'btn_Gehezu1
        '
        Me.btn_Gehezu1.BeginGroup = True
        Me.btn_Gehezu1.Image = My.Resources.Resources.GeheZu_16
        Me.btn_Gehezu1.Name = "btn_Gehezu1"
        Me.btn_Gehezu1.Text = "Datei in Ordnerstruktur zeigen"
        '
        'Kontext_Anderer
        '
        Me.Kontext_Anderer.AutoExpandOnClick = True
        Me.Kontext_Anderer.Name = "Kontext_Anderer"
        Me.Kontext_Anderer.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_Gehezu2})
        Me.Kontext_Anderer.Text = "Kontext_Anderer"
        '
        'btn_Gehezu2
        '
        Me.btn_Gehezu2.Image = My.Resources.Resources.GeheZu_16
        Me.btn_Gehezu2.Name = "btn_Gehezu2"
        Me.btn_Gehezu2.Text = "In Ordnerstruktur zeigen"
        '
        'Kontext_OrdnerDateien
        '
        Me.Kontext_OrdnerDateien.AutoExpandOnClick = True
        Me.Kontext_OrdnerDateien.Name = "Kontext_OrdnerDateien"
        Me.Kontext_OrdnerDateien.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_OrdnerDateienLoeschen})
        Me.Kontext_OrdnerDateien.Text = "OrdnerDateien"
        '
        'btn_OrdnerDateienLoeschen
        '
        Me.btn_OrdnerDateienLoeschen.Image = My.Resources.Resources.Loeschen_16
        Me.btn_OrdnerDateienLoeschen.Name = "btn_OrdnerDateienLoeschen"
        Me.btn_OrdnerDateienLoeschen.Text = "Ordner und Dateien aus Archivdatei löschen"
        '
        'tmr_UpdateService
        '
        Me.tmr_UpdateService.Interval = 20000
        '
        'tmr_RAMwatch
        '
        Me.tmr_RAMwatch.Interval = 3000
        '
        'NavigationPane1
        '
        Me.NavigationPane1.AntiAlias = True
        Me.NavigationPane1.ConfigureAddRemoveVisible = False
        Me.NavigationPane1.ConfigureItemVisible = False
        Me.NavigationPane1.ConfigureNavOptionsVisible = False
        Me.NavigationPane1.ConfigureShowHideVisible = False
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel3)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel1)
    End Sub

End Class
