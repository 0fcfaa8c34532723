Partial Class frm_DruckExport
    Inherits DevComponents.DotNetBar.Office2007Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DruckExport))
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Grid1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane
        Me.NavigationPanePanel4 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.navBtn_Dateiliste = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.chkU_Datum = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_Notiz = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_AufbewOrt = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_Nummer = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_Kategorie = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_Typ = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkU_Bezeichnung = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.cbo_Kate1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.navBtn_Uebersicht = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkD_Abmessungen = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_ID3 = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Dauer = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Attribute = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Dateidatum = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Groesse = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Dateiname = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_OrdnerDateien = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Ordnerstruktur = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.chkD_Datum = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Notiz = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_AufbewOrt = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Nummer = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Kategorie = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Typ = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkD_Bezeichnung = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.cbo_Kate2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.navBtn_Datentraeger = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel3 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.chkA_TitelListe = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Datum = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Nummer = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Notiz = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_AufBewOrt = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Jahr = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Genre = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Kategorie = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_AlbumInterpret = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chkA_Album = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.cbo_Kate3 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.navBtn_AudioCDs = New DevComponents.DotNetBar.ButtonItem
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.lbl_Info = New DevComponents.DotNetBar.LabelItem
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.btn_ErstellenAbbrechen = New DevComponents.DotNetBar.ButtonX
        Me.lbl_Info2 = New DevComponents.DotNetBar.LabelX
        Me.TabItem_Erstellen = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.chk_OpenExported = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.ExpandablePanel3 = New DevComponents.DotNetBar.ExpandablePanel
        Me.btn_SaveU_pdf = New DevComponents.DotNetBar.ButtonX
        Me.btn_SaveU_rtf = New DevComponents.DotNetBar.ButtonX
        Me.btn_SaveU_doc = New DevComponents.DotNetBar.ButtonX
        Me.btn_SaveU_docx = New DevComponents.DotNetBar.ButtonX
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel
        Me.btn_Save_TXT = New DevComponents.DotNetBar.ButtonX
        Me.btn_Save_XLSX = New DevComponents.DotNetBar.ButtonX
        Me.btn_Save_XLS = New DevComponents.DotNetBar.ButtonX
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel
        Me.btn_Drucken = New DevComponents.DotNetBar.ButtonX
        Me.lbl_Xls97Hinweis = New DevComponents.DotNetBar.LabelX
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.btn_RefreshReport = New DevComponents.DotNetBar.ButtonX
        Me.TabItem_Ausgabe = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel4.SuspendLayout()
        Me.NavigationPanePanel1.SuspendLayout()
        Me.NavigationPanePanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.NavigationPanePanel3.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ExpandablePanel3.SuspendLayout()
        Me.ExpandablePanel2.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid1
        '
        Me.Grid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.Grid1.AllowEditing = False
        Me.Grid1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.Grid1.AutoResize = False
        Me.Grid1.BackColor = System.Drawing.Color.White
        Me.Grid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grid1.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.Grid1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grid1.ForeColor = System.Drawing.Color.Black
        Me.Grid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Grid1.Location = New System.Drawing.Point(3, 36)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Rows.Count = 5
        Me.Grid1.Rows.DefaultSize = 20
        Me.Grid1.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.Grid1.Size = New System.Drawing.Size(749, 588)
        Me.Grid1.StyleInfo = resources.GetString("Grid1.StyleInfo")
        Me.Grid1.TabIndex = 0
        Me.Grid1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.LabelX8)
        Me.Panel1.Controls.Add(Me.LabelX7)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1215, 64)
        Me.Panel1.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btn_Hilfe)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1151, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(64, 64)
        Me.Panel7.TabIndex = 8
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Hilfe.AntiAlias = True
        Me.btn_Hilfe.BackColor = System.Drawing.Color.Transparent
        Me.btn_Hilfe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Hilfe.FocusCuesEnabled = False
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Location = New System.Drawing.Point(24, 8)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(32, 32)
        Me.btn_Hilfe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Hilfe.TabIndex = 7
        '
        'LabelX8
        '
        Me.LabelX8.ForeColor = System.Drawing.Color.Black
        Me.LabelX8.Location = New System.Drawing.Point(124, 36)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(676, 24)
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX8.TabIndex = 4
        Me.LabelX8.Text = "Erstellen Sie zuerst den gewünschten Report und wählen Sie anschließend drucken o" & _
            "der speichern unter."
        '
        'LabelX7
        '
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(120, 8)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(476, 24)
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7.TabIndex = 3
        Me.LabelX7.Text = "Drucken und exportieren..."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Excel_48
        Me.PictureBox2.Location = New System.Drawing.Point(64, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Drucker_48
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'NavigationPane1
        '
        Me.NavigationPane1.AntiAlias = True
        Me.NavigationPane1.AutoSizeButtonImage = False
        Me.NavigationPane1.ConfigureAddRemoveVisible = False
        Me.NavigationPane1.ConfigureItemVisible = False
        Me.NavigationPane1.ConfigureNavOptionsVisible = False
        Me.NavigationPane1.ConfigureShowHideVisible = False
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel1)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel3)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel4)
        Me.NavigationPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavigationPane1.ImageSizeSummaryLine = New System.Drawing.Size(8, 8)
        Me.NavigationPane1.ItemPaddingBottom = 2
        Me.NavigationPane1.ItemPaddingTop = 2
        Me.NavigationPane1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navBtn_Uebersicht, Me.navBtn_Datentraeger, Me.navBtn_AudioCDs, Me.navBtn_Dateiliste})
        Me.NavigationPane1.Location = New System.Drawing.Point(0, 64)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.NavigationBarHeight = 180
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(228, 722)
        Me.NavigationPane1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPane1.TabIndex = 2
        '
        '
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "panelTitle"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(226, 24)
        '
        '
        '
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPane1.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane1.TitlePanel.Style.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "Übersicht"
        '
        'NavigationPanePanel4
        '
        Me.NavigationPanePanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPanePanel4.Controls.Add(Me.LabelX9)
        Me.NavigationPanePanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel4.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel4.Name = "NavigationPanePanel4"
        Me.NavigationPanePanel4.Padding = New System.Windows.Forms.Padding(8)
        Me.NavigationPanePanel4.ParentItem = Me.navBtn_Dateiliste
        Me.NavigationPanePanel4.Size = New System.Drawing.Size(226, 720)
        '
        '
        '
        Me.NavigationPanePanel4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.NavigationPanePanel4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.NavigationPanePanel4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.NavigationPanePanel4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel4.Style.GradientAngle = 90
        Me.NavigationPanePanel4.TabIndex = 5
        '
        'LabelX9
        '
        Me.LabelX9.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX9.Location = New System.Drawing.Point(8, 8)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(210, 384)
        Me.LabelX9.TabIndex = 0
        Me.LabelX9.Text = "Dies ist die Kopie Ihrer Ordner und Dateiliste, bzw. die Trackliste bei Audio-CDs" & _
            "."
        Me.LabelX9.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX9.WordWrap = True
        '
        'navBtn_Dateiliste
        '
        Me.navBtn_Dateiliste.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navBtn_Dateiliste.CanCustomize = False
        Me.navBtn_Dateiliste.Image = My.Resources.Resources.Open_Folder_24
        Me.navBtn_Dateiliste.Name = "navBtn_Dateiliste"
        Me.navBtn_Dateiliste.OptionGroup = "navBar"
        Me.navBtn_Dateiliste.Text = "Aktuelle Datei-/Track-Liste"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Datum)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Notiz)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_AufbewOrt)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Nummer)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Kategorie)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Typ)
        Me.NavigationPanePanel1.Controls.Add(Me.chkU_Bezeichnung)
        Me.NavigationPanePanel1.Controls.Add(Me.cbo_Kate1)
        Me.NavigationPanePanel1.Controls.Add(Me.LabelX1)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NavigationPanePanel1.ParentItem = Me.navBtn_Uebersicht
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(226, 516)
        '
        '
        '
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.NavigationPanePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 2
        '
        'chkU_Datum
        '
        Me.chkU_Datum.Checked = True
        Me.chkU_Datum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Datum.CheckValue = "Y"
        Me.chkU_Datum.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Datum.FocusCuesEnabled = False
        Me.chkU_Datum.Location = New System.Drawing.Point(4, 185)
        Me.chkU_Datum.Name = "chkU_Datum"
        Me.chkU_Datum.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Datum.TabIndex = 15
        Me.chkU_Datum.Text = "Archivierungsdatum"
        '
        'chkU_Notiz
        '
        Me.chkU_Notiz.Checked = True
        Me.chkU_Notiz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Notiz.CheckValue = "Y"
        Me.chkU_Notiz.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Notiz.FocusCuesEnabled = False
        Me.chkU_Notiz.Location = New System.Drawing.Point(4, 162)
        Me.chkU_Notiz.Name = "chkU_Notiz"
        Me.chkU_Notiz.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Notiz.TabIndex = 14
        Me.chkU_Notiz.Text = "Notiz"
        '
        'chkU_AufbewOrt
        '
        Me.chkU_AufbewOrt.Checked = True
        Me.chkU_AufbewOrt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_AufbewOrt.CheckValue = "Y"
        Me.chkU_AufbewOrt.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_AufbewOrt.FocusCuesEnabled = False
        Me.chkU_AufbewOrt.Location = New System.Drawing.Point(4, 139)
        Me.chkU_AufbewOrt.Name = "chkU_AufbewOrt"
        Me.chkU_AufbewOrt.Size = New System.Drawing.Size(218, 23)
        Me.chkU_AufbewOrt.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkU_AufbewOrt.TabIndex = 13
        Me.chkU_AufbewOrt.Text = "Aufbewahrungsort"
        '
        'chkU_Nummer
        '
        Me.chkU_Nummer.Checked = True
        Me.chkU_Nummer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Nummer.CheckValue = "Y"
        Me.chkU_Nummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Nummer.FocusCuesEnabled = False
        Me.chkU_Nummer.Location = New System.Drawing.Point(4, 116)
        Me.chkU_Nummer.Name = "chkU_Nummer"
        Me.chkU_Nummer.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Nummer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkU_Nummer.TabIndex = 12
        Me.chkU_Nummer.Text = "Nummer"
        '
        'chkU_Kategorie
        '
        Me.chkU_Kategorie.Checked = True
        Me.chkU_Kategorie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Kategorie.CheckValue = "Y"
        Me.chkU_Kategorie.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Kategorie.FocusCuesEnabled = False
        Me.chkU_Kategorie.Location = New System.Drawing.Point(4, 93)
        Me.chkU_Kategorie.Name = "chkU_Kategorie"
        Me.chkU_Kategorie.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Kategorie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkU_Kategorie.TabIndex = 11
        Me.chkU_Kategorie.Text = "Kategorie"
        '
        'chkU_Typ
        '
        Me.chkU_Typ.Checked = True
        Me.chkU_Typ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Typ.CheckValue = "Y"
        Me.chkU_Typ.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Typ.FocusCuesEnabled = False
        Me.chkU_Typ.Location = New System.Drawing.Point(4, 70)
        Me.chkU_Typ.Name = "chkU_Typ"
        Me.chkU_Typ.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Typ.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkU_Typ.TabIndex = 10
        Me.chkU_Typ.Text = "Datenträger-Typ"
        '
        'chkU_Bezeichnung
        '
        Me.chkU_Bezeichnung.Checked = True
        Me.chkU_Bezeichnung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkU_Bezeichnung.CheckValue = "Y"
        Me.chkU_Bezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkU_Bezeichnung.Enabled = False
        Me.chkU_Bezeichnung.FocusCuesEnabled = False
        Me.chkU_Bezeichnung.Location = New System.Drawing.Point(4, 47)
        Me.chkU_Bezeichnung.Name = "chkU_Bezeichnung"
        Me.chkU_Bezeichnung.Size = New System.Drawing.Size(218, 23)
        Me.chkU_Bezeichnung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkU_Bezeichnung.TabIndex = 9
        Me.chkU_Bezeichnung.Text = "Bezeichnung"
        '
        'cbo_Kate1
        '
        Me.cbo_Kate1.DisplayMember = "Text"
        Me.cbo_Kate1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbo_Kate1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_Kate1.DropDownHeight = 600
        Me.cbo_Kate1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Kate1.FocusCuesEnabled = False
        Me.cbo_Kate1.FormattingEnabled = True
        Me.cbo_Kate1.IntegralHeight = False
        Me.cbo_Kate1.ItemHeight = 17
        Me.cbo_Kate1.Location = New System.Drawing.Point(4, 24)
        Me.cbo_Kate1.Name = "cbo_Kate1"
        Me.cbo_Kate1.Size = New System.Drawing.Size(218, 23)
        Me.cbo_Kate1.TabIndex = 17
        '
        'LabelX1
        '
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Location = New System.Drawing.Point(4, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingBottom = 6
        Me.LabelX1.PaddingLeft = 4
        Me.LabelX1.Size = New System.Drawing.Size(218, 24)
        Me.LabelX1.TabIndex = 16
        Me.LabelX1.Text = "Aus <b>Kategorie</b>:"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'navBtn_Uebersicht
        '
        Me.navBtn_Uebersicht.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navBtn_Uebersicht.CanCustomize = False
        Me.navBtn_Uebersicht.Checked = True
        Me.navBtn_Uebersicht.Image = My.Resources.Resources.SysDateiIcons_24
        Me.navBtn_Uebersicht.Name = "navBtn_Uebersicht"
        Me.navBtn_Uebersicht.OptionGroup = "navBar"
        Me.navBtn_Uebersicht.Text = "Übersicht"
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPanePanel2.Controls.Add(Me.Panel2)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_OrdnerDateien)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Ordnerstruktur)
        Me.NavigationPanePanel2.Controls.Add(Me.LabelX3)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Datum)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Notiz)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_AufbewOrt)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Nummer)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Kategorie)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Typ)
        Me.NavigationPanePanel2.Controls.Add(Me.chkD_Bezeichnung)
        Me.NavigationPanePanel2.Controls.Add(Me.cbo_Kate2)
        Me.NavigationPanePanel2.Controls.Add(Me.LabelX2)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NavigationPanePanel2.ParentItem = Me.navBtn_Datentraeger
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(226, 720)
        '
        '
        '
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.NavigationPanePanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkD_Abmessungen)
        Me.Panel2.Controls.Add(Me.chkD_ID3)
        Me.Panel2.Controls.Add(Me.chkD_Dauer)
        Me.Panel2.Controls.Add(Me.chkD_Attribute)
        Me.Panel2.Controls.Add(Me.chkD_Dateidatum)
        Me.Panel2.Controls.Add(Me.chkD_Groesse)
        Me.Panel2.Controls.Add(Me.chkD_Dateiname)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 270)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(16, 0, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(218, 450)
        Me.Panel2.TabIndex = 30
        '
        'chkD_Abmessungen
        '
        Me.chkD_Abmessungen.Checked = True
        Me.chkD_Abmessungen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Abmessungen.CheckValue = "Y"
        Me.chkD_Abmessungen.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Abmessungen.FocusCuesEnabled = False
        Me.chkD_Abmessungen.Location = New System.Drawing.Point(16, 138)
        Me.chkD_Abmessungen.Name = "chkD_Abmessungen"
        Me.chkD_Abmessungen.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Abmessungen.TabIndex = 36
        Me.chkD_Abmessungen.Text = "Abmessungen (Bilder)"
        '
        'chkD_ID3
        '
        Me.chkD_ID3.Checked = True
        Me.chkD_ID3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_ID3.CheckValue = "Y"
        Me.chkD_ID3.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_ID3.FocusCuesEnabled = False
        Me.chkD_ID3.Location = New System.Drawing.Point(16, 115)
        Me.chkD_ID3.Name = "chkD_ID3"
        Me.chkD_ID3.Size = New System.Drawing.Size(202, 23)
        Me.chkD_ID3.TabIndex = 35
        Me.chkD_ID3.Text = "ID3 Tag"
        '
        'chkD_Dauer
        '
        Me.chkD_Dauer.Checked = True
        Me.chkD_Dauer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Dauer.CheckValue = "Y"
        Me.chkD_Dauer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Dauer.FocusCuesEnabled = False
        Me.chkD_Dauer.Location = New System.Drawing.Point(16, 92)
        Me.chkD_Dauer.Name = "chkD_Dauer"
        Me.chkD_Dauer.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Dauer.TabIndex = 34
        Me.chkD_Dauer.Text = "Dauer (Musikdateien)"
        '
        'chkD_Attribute
        '
        Me.chkD_Attribute.Checked = True
        Me.chkD_Attribute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Attribute.CheckValue = "Y"
        Me.chkD_Attribute.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Attribute.FocusCuesEnabled = False
        Me.chkD_Attribute.Location = New System.Drawing.Point(16, 69)
        Me.chkD_Attribute.Name = "chkD_Attribute"
        Me.chkD_Attribute.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Attribute.TabIndex = 33
        Me.chkD_Attribute.Text = "Attribute"
        '
        'chkD_Dateidatum
        '
        Me.chkD_Dateidatum.Checked = True
        Me.chkD_Dateidatum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Dateidatum.CheckValue = "Y"
        Me.chkD_Dateidatum.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Dateidatum.FocusCuesEnabled = False
        Me.chkD_Dateidatum.Location = New System.Drawing.Point(16, 46)
        Me.chkD_Dateidatum.Name = "chkD_Dateidatum"
        Me.chkD_Dateidatum.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Dateidatum.TabIndex = 32
        Me.chkD_Dateidatum.Text = "Dateidatum"
        '
        'chkD_Groesse
        '
        Me.chkD_Groesse.Checked = True
        Me.chkD_Groesse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Groesse.CheckValue = "Y"
        Me.chkD_Groesse.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Groesse.FocusCuesEnabled = False
        Me.chkD_Groesse.Location = New System.Drawing.Point(16, 23)
        Me.chkD_Groesse.Name = "chkD_Groesse"
        Me.chkD_Groesse.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Groesse.TabIndex = 31
        Me.chkD_Groesse.Text = "Größe"
        '
        'chkD_Dateiname
        '
        Me.chkD_Dateiname.Checked = True
        Me.chkD_Dateiname.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Dateiname.CheckValue = "Y"
        Me.chkD_Dateiname.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Dateiname.Enabled = False
        Me.chkD_Dateiname.FocusCuesEnabled = False
        Me.chkD_Dateiname.Location = New System.Drawing.Point(16, 0)
        Me.chkD_Dateiname.Name = "chkD_Dateiname"
        Me.chkD_Dateiname.Size = New System.Drawing.Size(202, 23)
        Me.chkD_Dateiname.TabIndex = 30
        Me.chkD_Dateiname.Text = "Dateiname"
        '
        'chkD_OrdnerDateien
        '
        Me.chkD_OrdnerDateien.Checked = True
        Me.chkD_OrdnerDateien.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_OrdnerDateien.CheckValue = "Y"
        Me.chkD_OrdnerDateien.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_OrdnerDateien.FocusCuesEnabled = False
        Me.chkD_OrdnerDateien.Location = New System.Drawing.Point(4, 247)
        Me.chkD_OrdnerDateien.Name = "chkD_OrdnerDateien"
        Me.chkD_OrdnerDateien.Size = New System.Drawing.Size(218, 23)
        Me.chkD_OrdnerDateien.TabIndex = 29
        Me.chkD_OrdnerDateien.Text = "Dateien"
        '
        'chkD_Ordnerstruktur
        '
        Me.chkD_Ordnerstruktur.Checked = True
        Me.chkD_Ordnerstruktur.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Ordnerstruktur.CheckValue = "Y"
        Me.chkD_Ordnerstruktur.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Ordnerstruktur.FocusCuesEnabled = False
        Me.chkD_Ordnerstruktur.Location = New System.Drawing.Point(4, 224)
        Me.chkD_Ordnerstruktur.Name = "chkD_Ordnerstruktur"
        Me.chkD_Ordnerstruktur.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Ordnerstruktur.TabIndex = 28
        Me.chkD_Ordnerstruktur.Text = "Ordner"
        '
        'LabelX3
        '
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX3.Image = My.Resources.Resources.LinieSchwarzHorz_200x8
        Me.LabelX3.Location = New System.Drawing.Point(4, 208)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(218, 16)
        Me.LabelX3.TabIndex = 27
        '
        'chkD_Datum
        '
        Me.chkD_Datum.Checked = True
        Me.chkD_Datum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Datum.CheckValue = "Y"
        Me.chkD_Datum.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Datum.FocusCuesEnabled = False
        Me.chkD_Datum.Location = New System.Drawing.Point(4, 185)
        Me.chkD_Datum.Name = "chkD_Datum"
        Me.chkD_Datum.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Datum.TabIndex = 26
        Me.chkD_Datum.Text = "Archivierungsdatum"
        '
        'chkD_Notiz
        '
        Me.chkD_Notiz.Checked = True
        Me.chkD_Notiz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Notiz.CheckValue = "Y"
        Me.chkD_Notiz.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Notiz.FocusCuesEnabled = False
        Me.chkD_Notiz.Location = New System.Drawing.Point(4, 162)
        Me.chkD_Notiz.Name = "chkD_Notiz"
        Me.chkD_Notiz.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Notiz.TabIndex = 25
        Me.chkD_Notiz.Text = "Notiz"
        '
        'chkD_AufbewOrt
        '
        Me.chkD_AufbewOrt.Checked = True
        Me.chkD_AufbewOrt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_AufbewOrt.CheckValue = "Y"
        Me.chkD_AufbewOrt.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_AufbewOrt.FocusCuesEnabled = False
        Me.chkD_AufbewOrt.Location = New System.Drawing.Point(4, 139)
        Me.chkD_AufbewOrt.Name = "chkD_AufbewOrt"
        Me.chkD_AufbewOrt.Size = New System.Drawing.Size(218, 23)
        Me.chkD_AufbewOrt.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkD_AufbewOrt.TabIndex = 24
        Me.chkD_AufbewOrt.Text = "Aufbewahrungsort"
        '
        'chkD_Nummer
        '
        Me.chkD_Nummer.Checked = True
        Me.chkD_Nummer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Nummer.CheckValue = "Y"
        Me.chkD_Nummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Nummer.FocusCuesEnabled = False
        Me.chkD_Nummer.Location = New System.Drawing.Point(4, 116)
        Me.chkD_Nummer.Name = "chkD_Nummer"
        Me.chkD_Nummer.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Nummer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkD_Nummer.TabIndex = 23
        Me.chkD_Nummer.Text = "Nummer"
        '
        'chkD_Kategorie
        '
        Me.chkD_Kategorie.Checked = True
        Me.chkD_Kategorie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Kategorie.CheckValue = "Y"
        Me.chkD_Kategorie.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Kategorie.FocusCuesEnabled = False
        Me.chkD_Kategorie.Location = New System.Drawing.Point(4, 93)
        Me.chkD_Kategorie.Name = "chkD_Kategorie"
        Me.chkD_Kategorie.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Kategorie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkD_Kategorie.TabIndex = 22
        Me.chkD_Kategorie.Text = "Kategorie"
        '
        'chkD_Typ
        '
        Me.chkD_Typ.Checked = True
        Me.chkD_Typ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Typ.CheckValue = "Y"
        Me.chkD_Typ.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Typ.FocusCuesEnabled = False
        Me.chkD_Typ.Location = New System.Drawing.Point(4, 70)
        Me.chkD_Typ.Name = "chkD_Typ"
        Me.chkD_Typ.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Typ.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkD_Typ.TabIndex = 21
        Me.chkD_Typ.Text = "Datenträger-Typ"
        '
        'chkD_Bezeichnung
        '
        Me.chkD_Bezeichnung.Checked = True
        Me.chkD_Bezeichnung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkD_Bezeichnung.CheckValue = "Y"
        Me.chkD_Bezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkD_Bezeichnung.Enabled = False
        Me.chkD_Bezeichnung.FocusCuesEnabled = False
        Me.chkD_Bezeichnung.Location = New System.Drawing.Point(4, 47)
        Me.chkD_Bezeichnung.Name = "chkD_Bezeichnung"
        Me.chkD_Bezeichnung.Size = New System.Drawing.Size(218, 23)
        Me.chkD_Bezeichnung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkD_Bezeichnung.TabIndex = 20
        Me.chkD_Bezeichnung.Text = "Bezeichnung"
        '
        'cbo_Kate2
        '
        Me.cbo_Kate2.DisplayMember = "Text"
        Me.cbo_Kate2.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbo_Kate2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_Kate2.DropDownHeight = 600
        Me.cbo_Kate2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Kate2.FocusCuesEnabled = False
        Me.cbo_Kate2.FormattingEnabled = True
        Me.cbo_Kate2.IntegralHeight = False
        Me.cbo_Kate2.ItemHeight = 17
        Me.cbo_Kate2.Location = New System.Drawing.Point(4, 24)
        Me.cbo_Kate2.Name = "cbo_Kate2"
        Me.cbo_Kate2.Size = New System.Drawing.Size(218, 23)
        Me.cbo_Kate2.TabIndex = 19
        '
        'LabelX2
        '
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX2.Location = New System.Drawing.Point(4, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.PaddingBottom = 6
        Me.LabelX2.PaddingLeft = 4
        Me.LabelX2.Size = New System.Drawing.Size(218, 24)
        Me.LabelX2.TabIndex = 18
        Me.LabelX2.Text = "Aus <b>Kategorie</b>:"
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'navBtn_Datentraeger
        '
        Me.navBtn_Datentraeger.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navBtn_Datentraeger.CanCustomize = False
        Me.navBtn_Datentraeger.Image = My.Resources.Resources.DR_Fixed_C_24
        Me.navBtn_Datentraeger.Name = "navBtn_Datentraeger"
        Me.navBtn_Datentraeger.OptionGroup = "navBar"
        Me.navBtn_Datentraeger.Text = "Datenträger (Daten)"
        '
        'NavigationPanePanel3
        '
        Me.NavigationPanePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_TitelListe)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Datum)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Nummer)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Notiz)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_AufBewOrt)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Jahr)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Genre)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Kategorie)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_AlbumInterpret)
        Me.NavigationPanePanel3.Controls.Add(Me.chkA_Album)
        Me.NavigationPanePanel3.Controls.Add(Me.cbo_Kate3)
        Me.NavigationPanePanel3.Controls.Add(Me.LabelX6)
        Me.NavigationPanePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel3.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel3.Name = "NavigationPanePanel3"
        Me.NavigationPanePanel3.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NavigationPanePanel3.ParentItem = Me.navBtn_AudioCDs
        Me.NavigationPanePanel3.Size = New System.Drawing.Size(226, 720)
        '
        '
        '
        Me.NavigationPanePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.NavigationPanePanel3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.NavigationPanePanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.NavigationPanePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel3.Style.GradientAngle = 90
        Me.NavigationPanePanel3.TabIndex = 4
        '
        'chkA_TitelListe
        '
        Me.chkA_TitelListe.Checked = True
        Me.chkA_TitelListe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_TitelListe.CheckValue = "Y"
        Me.chkA_TitelListe.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_TitelListe.FocusCuesEnabled = False
        Me.chkA_TitelListe.Location = New System.Drawing.Point(4, 254)
        Me.chkA_TitelListe.Name = "chkA_TitelListe"
        Me.chkA_TitelListe.Size = New System.Drawing.Size(218, 23)
        Me.chkA_TitelListe.TabIndex = 35
        Me.chkA_TitelListe.Text = "Titelliste"
        '
        'chkA_Datum
        '
        Me.chkA_Datum.Checked = True
        Me.chkA_Datum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Datum.CheckValue = "Y"
        Me.chkA_Datum.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Datum.FocusCuesEnabled = False
        Me.chkA_Datum.Location = New System.Drawing.Point(4, 231)
        Me.chkA_Datum.Name = "chkA_Datum"
        Me.chkA_Datum.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Datum.TabIndex = 33
        Me.chkA_Datum.Text = "Archivierungsdatum"
        '
        'chkA_Nummer
        '
        Me.chkA_Nummer.Checked = True
        Me.chkA_Nummer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Nummer.CheckValue = "Y"
        Me.chkA_Nummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Nummer.FocusCuesEnabled = False
        Me.chkA_Nummer.Location = New System.Drawing.Point(4, 208)
        Me.chkA_Nummer.Name = "chkA_Nummer"
        Me.chkA_Nummer.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Nummer.TabIndex = 34
        Me.chkA_Nummer.Text = "Nummer"
        '
        'chkA_Notiz
        '
        Me.chkA_Notiz.Checked = True
        Me.chkA_Notiz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Notiz.CheckValue = "Y"
        Me.chkA_Notiz.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Notiz.FocusCuesEnabled = False
        Me.chkA_Notiz.Location = New System.Drawing.Point(4, 185)
        Me.chkA_Notiz.Name = "chkA_Notiz"
        Me.chkA_Notiz.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Notiz.TabIndex = 32
        Me.chkA_Notiz.Text = "Notiz"
        '
        'chkA_AufBewOrt
        '
        Me.chkA_AufBewOrt.Checked = True
        Me.chkA_AufBewOrt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_AufBewOrt.CheckValue = "Y"
        Me.chkA_AufBewOrt.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_AufBewOrt.FocusCuesEnabled = False
        Me.chkA_AufBewOrt.Location = New System.Drawing.Point(4, 162)
        Me.chkA_AufBewOrt.Name = "chkA_AufBewOrt"
        Me.chkA_AufBewOrt.Size = New System.Drawing.Size(218, 23)
        Me.chkA_AufBewOrt.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkA_AufBewOrt.TabIndex = 31
        Me.chkA_AufBewOrt.Text = "Aufbewahrungsort"
        '
        'chkA_Jahr
        '
        Me.chkA_Jahr.Checked = True
        Me.chkA_Jahr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Jahr.CheckValue = "Y"
        Me.chkA_Jahr.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Jahr.FocusCuesEnabled = False
        Me.chkA_Jahr.Location = New System.Drawing.Point(4, 139)
        Me.chkA_Jahr.Name = "chkA_Jahr"
        Me.chkA_Jahr.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Jahr.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkA_Jahr.TabIndex = 30
        Me.chkA_Jahr.Text = "Jahr"
        '
        'chkA_Genre
        '
        Me.chkA_Genre.Checked = True
        Me.chkA_Genre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Genre.CheckValue = "Y"
        Me.chkA_Genre.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Genre.FocusCuesEnabled = False
        Me.chkA_Genre.Location = New System.Drawing.Point(4, 116)
        Me.chkA_Genre.Name = "chkA_Genre"
        Me.chkA_Genre.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Genre.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkA_Genre.TabIndex = 29
        Me.chkA_Genre.Text = "Genre"
        '
        'chkA_Kategorie
        '
        Me.chkA_Kategorie.Checked = True
        Me.chkA_Kategorie.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Kategorie.CheckValue = "Y"
        Me.chkA_Kategorie.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Kategorie.FocusCuesEnabled = False
        Me.chkA_Kategorie.Location = New System.Drawing.Point(4, 93)
        Me.chkA_Kategorie.Name = "chkA_Kategorie"
        Me.chkA_Kategorie.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Kategorie.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkA_Kategorie.TabIndex = 28
        Me.chkA_Kategorie.Text = "Kategorie"
        '
        'chkA_AlbumInterpret
        '
        Me.chkA_AlbumInterpret.Checked = True
        Me.chkA_AlbumInterpret.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_AlbumInterpret.CheckValue = "Y"
        Me.chkA_AlbumInterpret.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_AlbumInterpret.FocusCuesEnabled = False
        Me.chkA_AlbumInterpret.Location = New System.Drawing.Point(4, 70)
        Me.chkA_AlbumInterpret.Name = "chkA_AlbumInterpret"
        Me.chkA_AlbumInterpret.Size = New System.Drawing.Size(218, 23)
        Me.chkA_AlbumInterpret.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkA_AlbumInterpret.TabIndex = 27
        Me.chkA_AlbumInterpret.Text = "Album-Interpret"
        '
        'chkA_Album
        '
        Me.chkA_Album.Checked = True
        Me.chkA_Album.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA_Album.CheckValue = "Y"
        Me.chkA_Album.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkA_Album.Enabled = False
        Me.chkA_Album.FocusCuesEnabled = False
        Me.chkA_Album.Location = New System.Drawing.Point(4, 47)
        Me.chkA_Album.Name = "chkA_Album"
        Me.chkA_Album.Size = New System.Drawing.Size(218, 23)
        Me.chkA_Album.TabIndex = 36
        Me.chkA_Album.Text = "Album"
        '
        'cbo_Kate3
        '
        Me.cbo_Kate3.DisplayMember = "Text"
        Me.cbo_Kate3.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbo_Kate3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbo_Kate3.DropDownHeight = 600
        Me.cbo_Kate3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Kate3.FocusCuesEnabled = False
        Me.cbo_Kate3.FormattingEnabled = True
        Me.cbo_Kate3.IntegralHeight = False
        Me.cbo_Kate3.ItemHeight = 17
        Me.cbo_Kate3.Location = New System.Drawing.Point(4, 24)
        Me.cbo_Kate3.Name = "cbo_Kate3"
        Me.cbo_Kate3.Size = New System.Drawing.Size(218, 23)
        Me.cbo_Kate3.TabIndex = 19
        '
        'LabelX6
        '
        Me.LabelX6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX6.Location = New System.Drawing.Point(4, 0)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.PaddingBottom = 6
        Me.LabelX6.PaddingLeft = 4
        Me.LabelX6.Size = New System.Drawing.Size(218, 24)
        Me.LabelX6.TabIndex = 18
        Me.LabelX6.Text = "Aus <b>Kategorie</b>:"
        Me.LabelX6.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'navBtn_AudioCDs
        '
        Me.navBtn_AudioCDs.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navBtn_AudioCDs.CanCustomize = False
        Me.navBtn_AudioCDs.Image = My.Resources.Resources.DR_AudioCD_24
        Me.navBtn_AudioCDs.Name = "navBtn_AudioCDs"
        Me.navBtn_AudioCDs.OptionGroup = "navBar"
        Me.navBtn_AudioCDs.Text = "Musik-CDs"
        '
        'Bar1
        '
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbl_Info})
        Me.Bar1.Location = New System.Drawing.Point(0, 786)
        Me.Bar1.MaximumSize = New System.Drawing.Size(6000, 21)
        Me.Bar1.MinimumSize = New System.Drawing.Size(20, 21)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(1215, 21)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 3
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'lbl_Info
        '
        Me.lbl_Info.Name = "lbl_Info"
        Me.lbl_Info.Text = "LabelItem1"
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(228, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 1
        Me.TabControl1.Size = New System.Drawing.Size(987, 722)
        Me.TabControl1.Style = DevComponents.DotNetBar.eTabStripStyle.Metro
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Tabs.Add(Me.TabItem_Erstellen)
        Me.TabControl1.Tabs.Add(Me.TabItem_Ausgabe)
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.btn_ErstellenAbbrechen)
        Me.TabControlPanel1.Controls.Add(Me.lbl_Info2)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(987, 697)
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem_Erstellen
        '
        'btn_ErstellenAbbrechen
        '
        Me.btn_ErstellenAbbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ErstellenAbbrechen.AntiAlias = True
        Me.btn_ErstellenAbbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_ErstellenAbbrechen.FocusCuesEnabled = False
        Me.btn_ErstellenAbbrechen.Image = My.Resources.Resources.Abbrechen_32
        Me.btn_ErstellenAbbrechen.Location = New System.Drawing.Point(150, 96)
        Me.btn_ErstellenAbbrechen.Name = "btn_ErstellenAbbrechen"
        Me.btn_ErstellenAbbrechen.Size = New System.Drawing.Size(136, 44)
        Me.btn_ErstellenAbbrechen.TabIndex = 1
        Me.btn_ErstellenAbbrechen.Text = "Abbrechen"
        '
        'lbl_Info2
        '
        Me.lbl_Info2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Info2.Location = New System.Drawing.Point(24, 36)
        Me.lbl_Info2.Name = "lbl_Info2"
        Me.lbl_Info2.Size = New System.Drawing.Size(388, 40)
        Me.lbl_Info2.TabIndex = 0
        Me.lbl_Info2.Text = "LabelX4"
        Me.lbl_Info2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TabItem_Erstellen
        '
        Me.TabItem_Erstellen.AttachedControl = Me.TabControlPanel1
        Me.TabItem_Erstellen.Name = "TabItem_Erstellen"
        Me.TabItem_Erstellen.Text = "Erstellen"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.Grid1)
        Me.TabControlPanel2.Controls.Add(Me.Panel5)
        Me.TabControlPanel2.Controls.Add(Me.Panel4)
        Me.TabControlPanel2.Controls.Add(Me.Panel3)
        Me.TabControlPanel2.Controls.Add(Me.Panel6)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(987, 697)
        '
        '
        '
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.TabItem_Ausgabe
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.chk_OpenExported)
        Me.Panel5.Controls.Add(Me.ExpandablePanel3)
        Me.Panel5.Controls.Add(Me.ExpandablePanel2)
        Me.Panel5.Controls.Add(Me.ExpandablePanel1)
        Me.Panel5.Controls.Add(Me.lbl_Xls97Hinweis)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(752, 36)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(234, 588)
        Me.Panel5.TabIndex = 3
        '
        'chk_OpenExported
        '
        Me.chk_OpenExported.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_OpenExported.FocusCuesEnabled = False
        Me.chk_OpenExported.Location = New System.Drawing.Point(0, 400)
        Me.chk_OpenExported.Name = "chk_OpenExported"
        Me.chk_OpenExported.Size = New System.Drawing.Size(232, 24)
        Me.chk_OpenExported.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_OpenExported.TabIndex = 4
        Me.chk_OpenExported.Text = "Exportierte Datei öffnen."
        '
        'ExpandablePanel3
        '
        Me.ExpandablePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel3.Controls.Add(Me.btn_SaveU_pdf)
        Me.ExpandablePanel3.Controls.Add(Me.btn_SaveU_rtf)
        Me.ExpandablePanel3.Controls.Add(Me.btn_SaveU_doc)
        Me.ExpandablePanel3.Controls.Add(Me.btn_SaveU_docx)
        Me.ExpandablePanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel3.Location = New System.Drawing.Point(0, 216)
        Me.ExpandablePanel3.Name = "ExpandablePanel3"
        Me.ExpandablePanel3.Size = New System.Drawing.Size(232, 184)
        '
        '
        '
        Me.ExpandablePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ExpandablePanel3.Style.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.ExpandablePanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ExpandablePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel3.Style.GradientAngle = 90
        Me.ExpandablePanel3.TabIndex = 9
        '
        '
        '
        Me.ExpandablePanel3.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel3.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel3.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ExpandablePanel3.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel3.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel3.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel3.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel3.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel3.TitleText = "Weitere Formate"
        '
        'btn_SaveU_pdf
        '
        Me.btn_SaveU_pdf.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SaveU_pdf.AntiAlias = True
        Me.btn_SaveU_pdf.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SaveU_pdf.FocusCuesEnabled = False
        Me.btn_SaveU_pdf.Image = My.Resources.Resources.AdobeReader_16
        Me.btn_SaveU_pdf.Location = New System.Drawing.Point(8, 144)
        Me.btn_SaveU_pdf.Name = "btn_SaveU_pdf"
        Me.btn_SaveU_pdf.Size = New System.Drawing.Size(216, 28)
        Me.btn_SaveU_pdf.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SaveU_pdf.TabIndex = 9
        Me.btn_SaveU_pdf.Text = "<font size='9'><span width='180'>Als <b>PDF-Datei</b> speichern...</span></font>"
        '
        'btn_SaveU_rtf
        '
        Me.btn_SaveU_rtf.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SaveU_rtf.AntiAlias = True
        Me.btn_SaveU_rtf.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SaveU_rtf.FocusCuesEnabled = False
        Me.btn_SaveU_rtf.Image = My.Resources.Resources.WordPad_16
        Me.btn_SaveU_rtf.Location = New System.Drawing.Point(8, 108)
        Me.btn_SaveU_rtf.Name = "btn_SaveU_rtf"
        Me.btn_SaveU_rtf.Size = New System.Drawing.Size(216, 28)
        Me.btn_SaveU_rtf.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SaveU_rtf.TabIndex = 8
        Me.btn_SaveU_rtf.Text = "<font size='9'><span width='180'>Als <b>RTF-Datei</b> speichern...</span></font>"
        '
        'btn_SaveU_doc
        '
        Me.btn_SaveU_doc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SaveU_doc.AntiAlias = True
        Me.btn_SaveU_doc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SaveU_doc.FocusCuesEnabled = False
        Me.btn_SaveU_doc.Image = My.Resources.Resources.Word2003_16
        Me.btn_SaveU_doc.Location = New System.Drawing.Point(8, 72)
        Me.btn_SaveU_doc.Name = "btn_SaveU_doc"
        Me.btn_SaveU_doc.Size = New System.Drawing.Size(216, 28)
        Me.btn_SaveU_doc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SaveU_doc.TabIndex = 7
        Me.btn_SaveU_doc.Text = "<font size='9'><span width='180'>Als <b>Word 97-2003</b> speichern...</span></font>" & _
            ""
        '
        'btn_SaveU_docx
        '
        Me.btn_SaveU_docx.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SaveU_docx.AntiAlias = True
        Me.btn_SaveU_docx.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SaveU_docx.FocusCuesEnabled = False
        Me.btn_SaveU_docx.Image = My.Resources.Resources.Word_16
        Me.btn_SaveU_docx.Location = New System.Drawing.Point(8, 36)
        Me.btn_SaveU_docx.Name = "btn_SaveU_docx"
        Me.btn_SaveU_docx.Size = New System.Drawing.Size(216, 28)
        Me.btn_SaveU_docx.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SaveU_docx.TabIndex = 6
        Me.btn_SaveU_docx.Text = "<font size='9'><span width='180'>Als <b>Word 2007</b> speichern...</span></font>" & _
            ""
        '
        'ExpandablePanel2
        '
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel2.Controls.Add(Me.btn_Save_TXT)
        Me.ExpandablePanel2.Controls.Add(Me.btn_Save_XLSX)
        Me.ExpandablePanel2.Controls.Add(Me.btn_Save_XLS)
        Me.ExpandablePanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel2.ExpandButtonVisible = False
        Me.ExpandablePanel2.Location = New System.Drawing.Point(0, 72)
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        Me.ExpandablePanel2.Size = New System.Drawing.Size(232, 144)
        '
        '
        '
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ExpandablePanel2.Style.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.ExpandablePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TabIndex = 8
        '
        '
        '
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel2.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel2.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel2.TitleText = "Standard Export Formate"
        '
        'btn_Save_TXT
        '
        Me.btn_Save_TXT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Save_TXT.AntiAlias = True
        Me.btn_Save_TXT.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Save_TXT.FocusCuesEnabled = False
        Me.btn_Save_TXT.Image = My.Resources.Resources.Text_16
        Me.btn_Save_TXT.Location = New System.Drawing.Point(8, 104)
        Me.btn_Save_TXT.Name = "btn_Save_TXT"
        Me.btn_Save_TXT.Size = New System.Drawing.Size(216, 28)
        Me.btn_Save_TXT.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Save_TXT.TabIndex = 5
        Me.btn_Save_TXT.Text = "<font size='9'><span width='180'>Als <b>Text-Datei</b> speichern...</span></font>" & _
            ""
        '
        'btn_Save_XLSX
        '
        Me.btn_Save_XLSX.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Save_XLSX.AntiAlias = True
        Me.btn_Save_XLSX.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Save_XLSX.FocusCuesEnabled = False
        Me.btn_Save_XLSX.Image = My.Resources.Resources.Excel_16
        Me.btn_Save_XLSX.Location = New System.Drawing.Point(8, 32)
        Me.btn_Save_XLSX.Name = "btn_Save_XLSX"
        Me.btn_Save_XLSX.Size = New System.Drawing.Size(216, 28)
        Me.btn_Save_XLSX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Save_XLSX.TabIndex = 3
        Me.btn_Save_XLSX.Text = "<font size='9'><span width='180'>Als <b>Excel 2007</b> speichern...</span></font>" & _
            ""
        '
        'btn_Save_XLS
        '
        Me.btn_Save_XLS.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Save_XLS.AntiAlias = True
        Me.btn_Save_XLS.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Save_XLS.FocusCuesEnabled = False
        Me.btn_Save_XLS.Image = My.Resources.Resources.Excel2003_16
        Me.btn_Save_XLS.Location = New System.Drawing.Point(8, 68)
        Me.btn_Save_XLS.Name = "btn_Save_XLS"
        Me.btn_Save_XLS.Size = New System.Drawing.Size(216, 28)
        Me.btn_Save_XLS.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Save_XLS.TabIndex = 2
        Me.btn_Save_XLS.Text = "<font size='9'><span width='180'>Als <b>Excel 97-2003</b> speichern...</span></fo" & _
            "nt>"
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.btn_Drucken)
        Me.ExpandablePanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel1.ExpandButtonVisible = False
        Me.ExpandablePanel1.Location = New System.Drawing.Point(0, 0)
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        Me.ExpandablePanel1.Size = New System.Drawing.Size(232, 72)
        '
        '
        '
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.ExpandablePanel1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.ExpandablePanel1.Style.BackgroundImage = My.Resources.Resources.Glas_Back
        Me.ExpandablePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TabIndex = 7
        '
        '
        '
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel1.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.ExpandablePanel1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel1.TitleStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel1.TitleText = "Drucken..."
        '
        'btn_Drucken
        '
        Me.btn_Drucken.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Drucken.AntiAlias = True
        Me.btn_Drucken.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Drucken.FocusCuesEnabled = False
        Me.btn_Drucken.Image = My.Resources.Resources.Drucker_16
        Me.btn_Drucken.Location = New System.Drawing.Point(8, 32)
        Me.btn_Drucken.Name = "btn_Drucken"
        Me.btn_Drucken.Size = New System.Drawing.Size(216, 28)
        Me.btn_Drucken.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Drucken.TabIndex = 1
        Me.btn_Drucken.Text = "<font size='9'><span width='180'>Diesen Report <b>drucken</b>...</span></font>" & _
            ""
        '
        'lbl_Xls97Hinweis
        '
        Me.lbl_Xls97Hinweis.BackColor = System.Drawing.Color.Cornsilk
        '
        '
        '
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Xls97Hinweis.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_Xls97Hinweis.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbl_Xls97Hinweis.ForeColor = System.Drawing.Color.Black
        Me.lbl_Xls97Hinweis.Image = My.Resources.Resources.Info_48
        Me.lbl_Xls97Hinweis.Location = New System.Drawing.Point(0, 494)
        Me.lbl_Xls97Hinweis.Name = "lbl_Xls97Hinweis"
        Me.lbl_Xls97Hinweis.PaddingBottom = 4
        Me.lbl_Xls97Hinweis.PaddingLeft = 12
        Me.lbl_Xls97Hinweis.PaddingRight = 12
        Me.lbl_Xls97Hinweis.PaddingTop = 4
        Me.lbl_Xls97Hinweis.Size = New System.Drawing.Size(232, 92)
        Me.lbl_Xls97Hinweis.TabIndex = 0
        Me.lbl_Xls97Hinweis.Text = "Der Export in das Format Microsoft Excel 97-2003 ist nicht mehr möglich, da dieser" & _
            " Report mehr als 65.500 Zeilen enthält."
        Me.lbl_Xls97Hinweis.Visible = False
        Me.lbl_Xls97Hinweis.WordWrap = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(1, 36)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(2, 588)
        Me.Panel4.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Cornsilk
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.LabelX5)
        Me.Panel3.Controls.Add(Me.LabelX4)
        Me.Panel3.Controls.Add(Me.ReflectionImage1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 624)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(985, 72)
        Me.Panel3.TabIndex = 1
        '
        'LabelX5
        '
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(92, 32)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(836, 32)
        Me.LabelX5.TabIndex = 2
        Me.LabelX5.Text = "LabelX5"
        '
        'LabelX4
        '
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(84, 4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(240, 24)
        Me.LabelX4.TabIndex = 1
        Me.LabelX4.Text = "<font size='11'><b>Report wurde abgebrochen</b></font>"
        '
        'ReflectionImage1
        '
        '
        '
        '
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.Achtung_Dreieck_32
        Me.ReflectionImage1.Location = New System.Drawing.Point(4, 4)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(72, 64)
        Me.ReflectionImage1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.PanelEx1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(1, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(985, 35)
        Me.Panel6.TabIndex = 4
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btn_RefreshReport)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(985, 35)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBackground2
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemBorder
        Me.PanelEx1.Style.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        Me.PanelEx1.Text = "Report"
        '
        'btn_RefreshReport
        '
        Me.btn_RefreshReport.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_RefreshReport.AntiAlias = True
        Me.btn_RefreshReport.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_RefreshReport.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_RefreshReport.FocusCuesEnabled = False
        Me.btn_RefreshReport.Image = My.Resources.Resources.Refresh_Blau_24
        Me.btn_RefreshReport.Location = New System.Drawing.Point(0, 0)
        Me.btn_RefreshReport.Name = "btn_RefreshReport"
        Me.btn_RefreshReport.Size = New System.Drawing.Size(100, 35)
        Me.btn_RefreshReport.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_RefreshReport.TabIndex = 0
        Me.btn_RefreshReport.Text = "Report aktualisieren"
        '
        'TabItem_Ausgabe
        '
        Me.TabItem_Ausgabe.AttachedControl = Me.TabControlPanel2
        Me.TabItem_Ausgabe.Name = "TabItem_Ausgabe"
        Me.TabItem_Ausgabe.Text = "Ausgabe"
        '
        'frm_DruckExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1215, 807)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.NavigationPane1)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frm_DruckExport"
        Me.Text = "Drucken und exportieren..."
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel4.ResumeLayout(False)
        Me.NavigationPanePanel1.ResumeLayout(False)
        Me.NavigationPanePanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.NavigationPanePanel3.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ExpandablePanel3.ResumeLayout(False)
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
