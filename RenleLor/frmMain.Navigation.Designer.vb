Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports RenleLor.MusicBrainzSharp.Query
Imports RenleLor.MusicBrainzSharp.AbstractEntities
Imports RenleLor.MusicBrainzSharp.Core
Imports RenleLor.MusicBrainzSharp.Include
Imports RenleLor.MusicBrainzSharp.Search
Imports RenleLor.MusicBrainzSharp.Browse
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing.Color

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'NavigationPane1
        '
        Me.NavigationPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavigationPane1.ImageSizeSummaryLine = New System.Drawing.Size(24, 24)
        Me.NavigationPane1.ItemPaddingBottom = 2
        Me.NavigationPane1.ItemPaddingTop = 2
        Me.NavigationPane1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.NavBtn_Kategorien, Me.NavBtn_Filter, Me.NavBtn_Suchen})
        Me.NavigationPane1.Location = New System.Drawing.Point(5, 152)
        Me.NavigationPane1.MaximumSize = New System.Drawing.Size(800, 6000)
        Me.NavigationPane1.MinimumSize = New System.Drawing.Size(200, 200)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.NavigationBarHeight = 145
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(264, 713)
        Me.NavigationPane1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NavigationPane1.TabIndex = 3
        '
        '
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "panelTitle"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(262, 24)
        '
        '
        '
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane1.TitlePanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane1.TitlePanel.Style.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "Datei-Filter einstellen"
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel2.Controls.Add(Me.Panel_FilterBearbeiten)
        Me.NavigationPanePanel2.Controls.Add(Me.Lvw_DateiFilter)
        Me.NavigationPanePanel2.Controls.Add(Me.btn_RefreshFilter)
        Me.NavigationPanePanel2.Controls.Add(Me.RibbonBar8)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Me.NavBtn_Filter
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(262, 542)
        '
        '
        '
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'Panel_FilterBearbeiten
        '
        Me.Panel_FilterBearbeiten.Controls.Add(Me.Lvw_VerfuegbareExtensions)
        Me.Panel_FilterBearbeiten.Controls.Add(Me.PanelEx5)
        Me.Panel_FilterBearbeiten.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel_FilterBearbeiten.Controls.Add(Me.txt_Filtername)
        Me.Panel_FilterBearbeiten.Controls.Add(Me.PanelEx6)
        Me.Panel_FilterBearbeiten.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_FilterBearbeiten.Location = New System.Drawing.Point(0, 218)
        Me.Panel_FilterBearbeiten.Name = "Panel_FilterBearbeiten"
        Me.Panel_FilterBearbeiten.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel_FilterBearbeiten.Size = New System.Drawing.Size(262, 208)
        Me.Panel_FilterBearbeiten.TabIndex = 3
        '
        'Lvw_VerfuegbareExtensions
        '
        '
        '
        '
        Me.Lvw_VerfuegbareExtensions.Border.Class = "ListViewBorder"
        Me.Lvw_VerfuegbareExtensions.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Lvw_VerfuegbareExtensions.CheckBoxes = True
        Me.Lvw_VerfuegbareExtensions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.Lvw_VerfuegbareExtensions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lvw_VerfuegbareExtensions.FullRowSelect = True
        Me.Lvw_VerfuegbareExtensions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Lvw_VerfuegbareExtensions.Location = New System.Drawing.Point(4, 120)
        Me.Lvw_VerfuegbareExtensions.MultiSelect = False
        Me.Lvw_VerfuegbareExtensions.Name = "Lvw_VerfuegbareExtensions"
        Me.Lvw_VerfuegbareExtensions.ShowGroups = False
        Me.Lvw_VerfuegbareExtensions.ShowItemToolTips = True
        Me.Lvw_VerfuegbareExtensions.Size = New System.Drawing.Size(254, 84)
        Me.Lvw_VerfuegbareExtensions.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Lvw_VerfuegbareExtensions.TabIndex = 3
        Me.Lvw_VerfuegbareExtensions.UseCompatibleStateImageBehavior = False
        Me.Lvw_VerfuegbareExtensions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Erw."
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Beschreibung"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx5.Location = New System.Drawing.Point(4, 80)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(254, 40)
        '
        '
        '
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelEx5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.Style.WordWrap = True
        Me.PanelEx5.TabIndex = 4
        Me.PanelEx5.Text = "Wählen Sie die Datei-Erweiterungen, die diesem Filter zugeordnet werden sollen:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btn_FilterEditOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_FilterEditCancel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_FilterLoeschen2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 51)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(254, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btn_FilterEditOK
        '
        Me.btn_FilterEditOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_FilterEditOK.BackColor = System.Drawing.Color.Green
        Me.btn_FilterEditOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_FilterEditOK.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_FilterEditOK.FocusCuesEnabled = False
        Me.btn_FilterEditOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FilterEditOK.Location = New System.Drawing.Point(192, 3)
        Me.btn_FilterEditOK.Name = "btn_FilterEditOK"
        Me.btn_FilterEditOK.Size = New System.Drawing.Size(56, 23)
        Me.btn_FilterEditOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_FilterEditOK.TabIndex = 3
        Me.btn_FilterEditOK.Text = "OK"
        '
        'btn_FilterEditCancel
        '
        Me.btn_FilterEditCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_FilterEditCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FilterEditCancel.BackColor = System.Drawing.Color.DarkOrange
        Me.btn_FilterEditCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_FilterEditCancel.FocusCuesEnabled = False
        Me.btn_FilterEditCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FilterEditCancel.Location = New System.Drawing.Point(104, 3)
        Me.btn_FilterEditCancel.Name = "btn_FilterEditCancel"
        Me.btn_FilterEditCancel.Size = New System.Drawing.Size(82, 23)
        Me.btn_FilterEditCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_FilterEditCancel.TabIndex = 2
        Me.btn_FilterEditCancel.Text = "Abbrechen"
        '
        'btn_FilterLoeschen2
        '
        Me.btn_FilterLoeschen2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_FilterLoeschen2.BackColor = System.Drawing.Color.Red
        Me.btn_FilterLoeschen2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_FilterLoeschen2.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_FilterLoeschen2.FocusCuesEnabled = False
        Me.btn_FilterLoeschen2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FilterLoeschen2.Location = New System.Drawing.Point(3, 3)
        Me.btn_FilterLoeschen2.Name = "btn_FilterLoeschen2"
        Me.btn_FilterLoeschen2.Size = New System.Drawing.Size(60, 23)
        Me.btn_FilterLoeschen2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_FilterLoeschen2.TabIndex = 1
        Me.btn_FilterLoeschen2.Text = "Löschen"
        '
        'txt_Filtername
        '
        '
        '
        '
        Me.txt_Filtername.Border.Class = "TextBoxBorder"
        Me.txt_Filtername.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Filtername.Dock = System.Windows.Forms.DockStyle.Top
        Me.txt_Filtername.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Filtername.Location = New System.Drawing.Point(4, 28)
        Me.txt_Filtername.Name = "txt_Filtername"
        Me.txt_Filtername.Size = New System.Drawing.Size(254, 23)
        Me.txt_Filtername.TabIndex = 0
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelEx6.Location = New System.Drawing.Point(4, 4)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(254, 24)
        '
        '
        '
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.PanelEx6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 5
        Me.PanelEx6.Text = "Bezeichnung des Filters:"
        '
        'Lvw_DateiFilter
        '
        '
        '
        '
        Me.Lvw_DateiFilter.Border.Class = "ListViewBorder"
        Me.Lvw_DateiFilter.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Lvw_DateiFilter.CheckBoxes = True
        Me.Lvw_DateiFilter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.Lvw_DateiFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lvw_DateiFilter.FullRowSelect = True
        Me.Lvw_DateiFilter.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Lvw_DateiFilter.Location = New System.Drawing.Point(0, 90)
        Me.Lvw_DateiFilter.MultiSelect = False
        Me.Lvw_DateiFilter.Name = "Lvw_DateiFilter"
        Me.Lvw_DateiFilter.ShowItemToolTips = True
        Me.Lvw_DateiFilter.Size = New System.Drawing.Size(262, 128)
        Me.Lvw_DateiFilter.TabIndex = 2
        Me.Lvw_DateiFilter.UseCompatibleStateImageBehavior = False
        Me.Lvw_DateiFilter.View = System.Windows.Forms.View.Details
        '
        'btn_RefreshFilter
        '
        Me.btn_RefreshFilter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_RefreshFilter.ColorTable = DevComponents.DotNetBar.eButtonColor.Blue
        Me.btn_RefreshFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_RefreshFilter.FocusCuesEnabled = False
        Me.btn_RefreshFilter.Image = My.Resources.Resources.Refresh_Blau_24
        Me.btn_RefreshFilter.Location = New System.Drawing.Point(0, 60)
        Me.btn_RefreshFilter.Name = "btn_RefreshFilter"
        Me.btn_RefreshFilter.Size = New System.Drawing.Size(262, 30)
        Me.btn_RefreshFilter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_RefreshFilter.TabIndex = 4
        Me.btn_RefreshFilter.Text = "Filter jetzt anwenden"
        Me.btn_RefreshFilter.Visible = False
        '
        'RibbonBar8
        '
        Me.RibbonBar8.AutoOverflowEnabled = False
        '
        '
        '
        Me.RibbonBar8.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonBar8.ContainerControlProcessDialogKey = True
        Me.RibbonBar8.Dock = System.Windows.Forms.DockStyle.Top
        Me.RibbonBar8.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DateiFilterAnAus, Me.btn_FilterNeu, Me.btn_FilterEdit, Me.btn_FilterLoeschen})
        Me.RibbonBar8.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.RibbonBar8.Location = New System.Drawing.Point(0, 0)
        Me.RibbonBar8.Name = "RibbonBar8"
        Me.RibbonBar8.Size = New System.Drawing.Size(262, 60)
        Me.RibbonBar8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonBar8.TabIndex = 0
        Me.RibbonBar8.Text = "Datei-Filter"
        '
        '
        '
        Me.RibbonBar8.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonBar8.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'btn_DateiFilterAnAus
        '
        Me.btn_DateiFilterAnAus.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btn_DateiFilterAnAus.Image = My.Resources.Resources.Filter7_24
        Me.btn_DateiFilterAnAus.Name = "btn_DateiFilterAnAus"
        Me.btn_DateiFilterAnAus.SubItemsExpandWidth = 14
        Me.btn_DateiFilterAnAus.Text = "<font size='10'><span width='80' align='center'>Datei-Filter<br/><b>einschalten</" & _
            "b></span></font>"
        '
        'btn_FilterNeu
        '
        Me.btn_FilterNeu.BeginGroup = True
        Me.btn_FilterNeu.Image = My.Resources.Resources.Filter7_Neu_24
        Me.btn_FilterNeu.Name = "btn_FilterNeu"
        Me.btn_FilterNeu.SubItemsExpandWidth = 14
        Me.btn_FilterNeu.Text = "Neuer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Filter"
        '
        'btn_FilterEdit
        '
        Me.btn_FilterEdit.Enabled = False
        Me.btn_FilterEdit.Image = My.Resources.Resources.Edit_24
        Me.btn_FilterEdit.Name = "btn_FilterEdit"
        Me.btn_FilterEdit.SubItemsExpandWidth = 14
        Me.btn_FilterEdit.Text = "Filter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bearbeiten..."
        '
        'btn_FilterLoeschen
        '
        Me.btn_FilterLoeschen.Enabled = False
        Me.btn_FilterLoeschen.Image = My.Resources.Resources.Loeschen_24
        Me.btn_FilterLoeschen.Name = "btn_FilterLoeschen"
        Me.btn_FilterLoeschen.SubItemsExpandWidth = 14
        Me.btn_FilterLoeschen.Text = "Filter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "löschen"
        '
        'NavBtn_Filter
        '
        Me.NavBtn_Filter.AlternateShortCutText = "Strg+2"
        Me.NavBtn_Filter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.NavBtn_Filter.Checked = True
        Me.NavBtn_Filter.Image = My.Resources.Resources.Filter7_24
        Me.NavBtn_Filter.Name = "NavBtn_Filter"
        Me.NavBtn_Filter.OptionGroup = "navBar"
        Me.NavBtn_Filter.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.Ctrl2)
        Me.NavBtn_Filter.Text = "Datei-Filter einstellen"
        '
        'NavigationPanePanel3
        '
        Me.NavigationPanePanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel3.Controls.Add(Me.Panel_Suchergebnis)
        Me.NavigationPanePanel3.Controls.Add(Me.ExpandablePanel_Suchoptionen)
        Me.NavigationPanePanel3.Controls.Add(Me.Panel3)
        Me.NavigationPanePanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel3.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel3.Name = "NavigationPanePanel3"
        Me.NavigationPanePanel3.ParentItem = Me.NavBtn_Suchen
        Me.NavigationPanePanel3.Size = New System.Drawing.Size(262, 566)
        '
        '
        '
        Me.NavigationPanePanel3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel3.Style.GradientAngle = 90
        Me.NavigationPanePanel3.TabIndex = 4
        '
        'Panel_Suchergebnis
        '
        Me.Panel_Suchergebnis.Controls.Add(Me.Tree_Suchergebnis)
        Me.Panel_Suchergebnis.Controls.Add(Me.PanelEx4)
        Me.Panel_Suchergebnis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Suchergebnis.Location = New System.Drawing.Point(0, 352)
        Me.Panel_Suchergebnis.Name = "Panel_Suchergebnis"
        Me.Panel_Suchergebnis.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel_Suchergebnis.Size = New System.Drawing.Size(262, 214)
        Me.Panel_Suchergebnis.TabIndex = 2
        '
        'Tree_Suchergebnis
        '
        Me.Tree_Suchergebnis.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.Tree_Suchergebnis.AllowDrop = True
        Me.Tree_Suchergebnis.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.Tree_Suchergebnis.BackgroundStyle.Class = "TreeBorderKey"
        Me.Tree_Suchergebnis.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tree_Suchergebnis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree_Suchergebnis.DoubleClickTogglesNode = False
        Me.Tree_Suchergebnis.ExpandWidth = 16
        Me.Tree_Suchergebnis.HotTracking = True
        Me.Tree_Suchergebnis.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Tree_Suchergebnis.Location = New System.Drawing.Point(4, 28)
        Me.Tree_Suchergebnis.Name = "Tree_Suchergebnis"
        Me.Tree_Suchergebnis.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.Node1})
        Me.Tree_Suchergebnis.NodesConnector = Me.NodeConnector3
        Me.Tree_Suchergebnis.NodeStyle = Me.ElementStyle3
        Me.Tree_Suchergebnis.PathSeparator = ";"
        Me.Tree_Suchergebnis.Size = New System.Drawing.Size(254, 182)
        Me.Tree_Suchergebnis.Styles.Add(Me.ElementStyle3)
        Me.Tree_Suchergebnis.TabIndex = 8
        Me.Tree_Suchergebnis.Text = "AdvTree1"
        '
        'Node1
        '
        Me.Node1.Expanded = True
        Me.Node1.Name = "Node1"
        Me.Node1.Text = "Node1"
        '
        'NodeConnector3
        '
        Me.NodeConnector3.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle3
        '
        Me.ElementStyle3.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle3.Name = "ElementStyle3"
        Me.ElementStyle3.TextColor = System.Drawing.SystemColors.ControlText
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelEx4.Location = New System.Drawing.Point(4, 4)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(254, 24)
        '
        '
        '
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.Style.MarginLeft = 4
        Me.PanelEx4.TabIndex = 7
        Me.PanelEx4.Text = "Suchergebnisse"
        '
        'ExpandablePanel_Suchoptionen
        '
        Me.ExpandablePanel_Suchoptionen.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel_Suchoptionen.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.Panel_SuchenSpalten)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_NurSpalten)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_Alles)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_Dokumentvorschauen)
        Me.ExpandablePanel_Suchoptionen.Controls.Add(Me.chk_Suchen_GanzesWort)
        Me.ExpandablePanel_Suchoptionen.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandablePanel_Suchoptionen.ExpandOnTitleClick = True
        Me.ExpandablePanel_Suchoptionen.Location = New System.Drawing.Point(0, 36)
        Me.ExpandablePanel_Suchoptionen.Name = "ExpandablePanel_Suchoptionen"
        Me.ExpandablePanel_Suchoptionen.Size = New System.Drawing.Size(262, 316)
        '
        '
        '
        Me.ExpandablePanel_Suchoptionen.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel_Suchoptionen.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel_Suchoptionen.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel_Suchoptionen.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel_Suchoptionen.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandablePanel_Suchoptionen.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel_Suchoptionen.Style.GradientAngle = 90
        Me.ExpandablePanel_Suchoptionen.TabIndex = 1
        '
        '
        '
        Me.ExpandablePanel_Suchoptionen.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExpandablePanel_Suchoptionen.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel_Suchoptionen.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel_Suchoptionen.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExpandablePanel_Suchoptionen.TitleStyle.GradientAngle = 90
        Me.ExpandablePanel_Suchoptionen.TitleText = "<i><b>Suchoptionen</b></i>"
        '
        'Panel_SuchenSpalten
        '
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_ID3Tag)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Titel)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Interpret)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Album)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_DateienOrdner)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Nummer)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_AufbewOrt)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Notizen)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Notiz)
        Me.Panel_SuchenSpalten.Controls.Add(Me.chk_Suchen_Spalte_Bez)
        Me.Panel_SuchenSpalten.Location = New System.Drawing.Point(28, 112)
        Me.Panel_SuchenSpalten.Name = "Panel_SuchenSpalten"
        Me.Panel_SuchenSpalten.Size = New System.Drawing.Size(224, 224)
        Me.Panel_SuchenSpalten.TabIndex = 5
        '
        'chk_Suchen_Spalte_ID3Tag
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_ID3Tag.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_ID3Tag.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_ID3Tag.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_ID3Tag.Location = New System.Drawing.Point(0, 180)
        Me.chk_Suchen_Spalte_ID3Tag.Name = "chk_Suchen_Spalte_ID3Tag"
        Me.chk_Suchen_Spalte_ID3Tag.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_ID3Tag.TabIndex = 11
        Me.chk_Suchen_Spalte_ID3Tag.Text = "ID3-Tags (Musikdateien)"
        '
        'chk_Suchen_Spalte_Titel
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Titel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Titel.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Titel.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Titel.Location = New System.Drawing.Point(0, 160)
        Me.chk_Suchen_Spalte_Titel.Name = "chk_Suchen_Spalte_Titel"
        Me.chk_Suchen_Spalte_Titel.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Titel.TabIndex = 10
        Me.chk_Suchen_Spalte_Titel.Text = "Titel (Musik CD)"
        '
        'chk_Suchen_Spalte_Interpret
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Interpret.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Interpret.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Interpret.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Interpret.Location = New System.Drawing.Point(0, 140)
        Me.chk_Suchen_Spalte_Interpret.Name = "chk_Suchen_Spalte_Interpret"
        Me.chk_Suchen_Spalte_Interpret.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Interpret.TabIndex = 9
        Me.chk_Suchen_Spalte_Interpret.Text = "Interpet"
        '
        'chk_Suchen_Spalte_Album
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Album.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Album.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Album.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Album.Location = New System.Drawing.Point(0, 120)
        Me.chk_Suchen_Spalte_Album.Name = "chk_Suchen_Spalte_Album"
        Me.chk_Suchen_Spalte_Album.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Album.TabIndex = 8
        Me.chk_Suchen_Spalte_Album.Text = "Album"
        '
        'chk_Suchen_Spalte_DateienOrdner
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_DateienOrdner.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_DateienOrdner.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_DateienOrdner.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_DateienOrdner.Location = New System.Drawing.Point(0, 100)
        Me.chk_Suchen_Spalte_DateienOrdner.Name = "chk_Suchen_Spalte_DateienOrdner"
        Me.chk_Suchen_Spalte_DateienOrdner.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_DateienOrdner.TabIndex = 7
        Me.chk_Suchen_Spalte_DateienOrdner.Text = "Datei- und Ordner-Name"
        '
        'chk_Suchen_Spalte_Nummer
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Nummer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Nummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Nummer.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Nummer.Location = New System.Drawing.Point(0, 80)
        Me.chk_Suchen_Spalte_Nummer.Name = "chk_Suchen_Spalte_Nummer"
        Me.chk_Suchen_Spalte_Nummer.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Nummer.TabIndex = 6
        Me.chk_Suchen_Spalte_Nummer.Text = "Nummer"
        '
        'chk_Suchen_Spalte_AufbewOrt
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_AufbewOrt.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_AufbewOrt.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_AufbewOrt.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_AufbewOrt.Location = New System.Drawing.Point(0, 60)
        Me.chk_Suchen_Spalte_AufbewOrt.Name = "chk_Suchen_Spalte_AufbewOrt"
        Me.chk_Suchen_Spalte_AufbewOrt.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_AufbewOrt.TabIndex = 5
        Me.chk_Suchen_Spalte_AufbewOrt.Text = "Aufbewahrungsort"
        '
        'chk_Suchen_Spalte_Notizen
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Notizen.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Notizen.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Notizen.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Notizen.Location = New System.Drawing.Point(0, 40)
        Me.chk_Suchen_Spalte_Notizen.Name = "chk_Suchen_Spalte_Notizen"
        Me.chk_Suchen_Spalte_Notizen.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Notizen.TabIndex = 4
        Me.chk_Suchen_Spalte_Notizen.Text = "Notizen"
        '
        'chk_Suchen_Spalte_Notiz
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Notiz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Notiz.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Notiz.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Notiz.Location = New System.Drawing.Point(0, 20)
        Me.chk_Suchen_Spalte_Notiz.Name = "chk_Suchen_Spalte_Notiz"
        Me.chk_Suchen_Spalte_Notiz.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Notiz.TabIndex = 3
        Me.chk_Suchen_Spalte_Notiz.Text = "Datenträger-Notiz"
        '
        'chk_Suchen_Spalte_Bez
        '
        '
        '
        '
        Me.chk_Suchen_Spalte_Bez.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Spalte_Bez.Dock = System.Windows.Forms.DockStyle.Top
        Me.chk_Suchen_Spalte_Bez.FocusCuesEnabled = False
        Me.chk_Suchen_Spalte_Bez.Location = New System.Drawing.Point(0, 0)
        Me.chk_Suchen_Spalte_Bez.Name = "chk_Suchen_Spalte_Bez"
        Me.chk_Suchen_Spalte_Bez.Size = New System.Drawing.Size(224, 20)
        Me.chk_Suchen_Spalte_Bez.TabIndex = 2
        Me.chk_Suchen_Spalte_Bez.Text = "Datenträger-Bezeichnung"
        '
        'chk_Suchen_NurSpalten
        '
        '
        '
        '
        Me.chk_Suchen_NurSpalten.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_NurSpalten.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchen_NurSpalten.FocusCuesEnabled = False
        Me.chk_Suchen_NurSpalten.Location = New System.Drawing.Point(8, 92)
        Me.chk_Suchen_NurSpalten.Name = "chk_Suchen_NurSpalten"
        Me.chk_Suchen_NurSpalten.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_NurSpalten.TabIndex = 4
        Me.chk_Suchen_NurSpalten.Text = "Nur in folgenden Bereichen suchen:"
        '
        'chk_Suchen_Alles
        '
        '
        '
        '
        Me.chk_Suchen_Alles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Alles.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_Suchen_Alles.FocusCuesEnabled = False
        Me.chk_Suchen_Alles.Location = New System.Drawing.Point(8, 72)
        Me.chk_Suchen_Alles.Name = "chk_Suchen_Alles"
        Me.chk_Suchen_Alles.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_Alles.TabIndex = 3
        Me.chk_Suchen_Alles.Text = "In allen Bereichen suchen"
        '
        'chk_Suchen_Dokumentvorschauen
        '
        '
        '
        '
        Me.chk_Suchen_Dokumentvorschauen.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_Dokumentvorschauen.FocusCuesEnabled = False
        Me.chk_Suchen_Dokumentvorschauen.Location = New System.Drawing.Point(8, 52)
        Me.chk_Suchen_Dokumentvorschauen.Name = "chk_Suchen_Dokumentvorschauen"
        Me.chk_Suchen_Dokumentvorschauen.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_Dokumentvorschauen.TabIndex = 2
        Me.chk_Suchen_Dokumentvorschauen.Text = "In Dokumentvorschauen suchen"
        '
        'chk_Suchen_GanzesWort
        '
        '
        '
        '
        Me.chk_Suchen_GanzesWort.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Suchen_GanzesWort.FocusCuesEnabled = False
        Me.chk_Suchen_GanzesWort.Location = New System.Drawing.Point(8, 32)
        Me.chk_Suchen_GanzesWort.Name = "chk_Suchen_GanzesWort"
        Me.chk_Suchen_GanzesWort.Size = New System.Drawing.Size(244, 20)
        Me.chk_Suchen_GanzesWort.TabIndex = 1
        Me.chk_Suchen_GanzesWort.Text = "Als ganzes Wort suchen"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pic_Progress_Suche)
        Me.Panel3.Controls.Add(Me.txt_Benutzersuche)
        Me.Panel3.Controls.Add(Me.LabelX15)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel3.Size = New System.Drawing.Size(262, 36)
        Me.Panel3.TabIndex = 0
        '
        'pic_Progress_Suche
        '
        Me.pic_Progress_Suche.Location = New System.Drawing.Point(116, -8)
        Me.pic_Progress_Suche.Name = "pic_Progress_Suche"
        Me.pic_Progress_Suche.Size = New System.Drawing.Size(100, 24)
        Me.pic_Progress_Suche.TabIndex = 2
        Me.pic_Progress_Suche.TabStop = False
        Me.pic_Progress_Suche.Visible = False
        '
        'txt_Benutzersuche
        '
        Me.txt_Benutzersuche.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txt_Benutzersuche.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        '
        '
        '
        Me.txt_Benutzersuche.Border.Class = "TextBoxBorder"
        Me.txt_Benutzersuche.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.txt_Benutzersuche.ButtonCustom.Image = My.Resources.Resources.Lupe_Blau_16
        Me.txt_Benutzersuche.ButtonCustom.Visible = True
        '
        '
        '
        Me.txt_Benutzersuche.ButtonCustom2.Image = My.Resources.Resources.Loeschen_16
        Me.txt_Benutzersuche.ButtonCustom2.Visible = True
        Me.txt_Benutzersuche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Benutzersuche.Location = New System.Drawing.Point(84, 6)
        Me.txt_Benutzersuche.Name = "txt_Benutzersuche"
        Me.txt_Benutzersuche.ShortcutsEnabled = False
        Me.txt_Benutzersuche.Size = New System.Drawing.Size(172, 23)
        Me.txt_Benutzersuche.TabIndex = 1
        Me.txt_Benutzersuche.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Benutzersuche.WatermarkText = "Suchbegriff"
        '
        'LabelX15
        '
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX15.Location = New System.Drawing.Point(6, 6)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(78, 24)
        Me.LabelX15.TabIndex = 0
        Me.LabelX15.Text = "Suchen nach:"
        '
        'NavBtn_Suchen
        '
        Me.NavBtn_Suchen.AlternateShortCutText = "Strg+3"
        Me.NavBtn_Suchen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.NavBtn_Suchen.Image = My.Resources.Resources.Lupe2_24
        Me.NavBtn_Suchen.Name = "NavBtn_Suchen"
        Me.NavBtn_Suchen.OptionGroup = "navBar"
        Me.NavBtn_Suchen.Shortcuts.Add(DevComponents.DotNetBar.eShortcut.Ctrl3)
        Me.NavBtn_Suchen.Text = "Schnellsuche"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.Tree_Kategorien)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.NavBtn_Kategorien
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(262, 566)
        '
        '
        '
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 2
    End Sub

End Class
