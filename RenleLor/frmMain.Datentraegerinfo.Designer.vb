Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.txt_AudioCD_Jahr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Jahr.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Jahr.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Jahr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Jahr.Location = New System.Drawing.Point(543, 62)
        Me.txt_AudioCD_Jahr.MaxLength = 230
        Me.txt_AudioCD_Jahr.Name = "txt_AudioCD_Jahr"
        Me.txt_AudioCD_Jahr.Size = New System.Drawing.Size(138, 23)
        Me.txt_AudioCD_Jahr.TabIndex = 19
        Me.txt_AudioCD_Jahr.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Jahr.WatermarkText = "Jahr"
        '
        'txt_AudioCD_Aufbewort
        '
        Me.txt_AudioCD_Aufbewort.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Aufbewort.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Aufbewort.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Aufbewort.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Aufbewort.Location = New System.Drawing.Point(181, 91)
        Me.txt_AudioCD_Aufbewort.MaxLength = 230
        Me.txt_AudioCD_Aufbewort.Name = "txt_AudioCD_Aufbewort"
        Me.txt_AudioCD_Aufbewort.Size = New System.Drawing.Size(286, 23)
        Me.txt_AudioCD_Aufbewort.TabIndex = 20
        Me.txt_AudioCD_Aufbewort.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Aufbewort.WatermarkText = "Aufbewahrungsort"
        '
        'txt_AudioCD_Nummer
        '
        Me.txt_AudioCD_Nummer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_AudioCD_Nummer.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Nummer.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Nummer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Nummer.Location = New System.Drawing.Point(543, 91)
        Me.txt_AudioCD_Nummer.MaxLength = 230
        Me.txt_AudioCD_Nummer.Name = "txt_AudioCD_Nummer"
        Me.txt_AudioCD_Nummer.Size = New System.Drawing.Size(138, 23)
        Me.txt_AudioCD_Nummer.TabIndex = 21
        Me.txt_AudioCD_Nummer.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AudioCD_Nummer.WatermarkText = "Eigene Nummer"
        '
        'txt_AudioCD_Notiz
        '
        Me.txt_AudioCD_Notiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AudioCD_Notiz.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.txt_AudioCD_Notiz.Border.Class = "TextBoxBorder"
        Me.txt_AudioCD_Notiz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_AudioCD_Notiz.Location = New System.Drawing.Point(181, 120)
        Me.txt_AudioCD_Notiz.MaxLength = 29980
        Me.txt_AudioCD_Notiz.Multiline = True
        Me.txt_AudioCD_Notiz.Name = "txt_AudioCD_Notiz"
        Me.txt_AudioCD_Notiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_AudioCD_Notiz.Size = New System.Drawing.Size(286, 33)
        Me.txt_AudioCD_Notiz.TabIndex = 22
        Me.txt_AudioCD_Notiz.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_AudioCD_Notiz.WatermarkText = "Notiz"
        '
        'Table_DRInfo
        '
        Me.Table_DRInfo.BackColor = System.Drawing.Color.Transparent
        Me.Table_DRInfo.BackgroundImage = Global.RenleLor.My.Resources.Resources.Glas_Back
        Me.Table_DRInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Table_DRInfo.ColumnCount = 7
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.Table_DRInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.Table_DRInfo.Controls.Add(Me.txt_OrdnerNotiz, 3, 4)
        Me.Table_DRInfo.Controls.Add(Me.LabelX16, 0, 4)
        Me.Table_DRInfo.Controls.Add(Me.Panel_Datentraegerbezeichnung, 0, 0)
        Me.Table_DRInfo.Controls.Add(Me.Image_Datentraeger, 0, 1)
        Me.Table_DRInfo.Controls.Add(Me.LabelX1, 2, 1)
        Me.Table_DRInfo.Controls.Add(Me.LabelX2, 2, 2)
        Me.Table_DRInfo.Controls.Add(Me.LabelX4, 5, 1)
        Me.Table_DRInfo.Controls.Add(Me.LabelX5, 5, 2)
        Me.Table_DRInfo.Controls.Add(Me.LabelX3, 0, 3)
        Me.Table_DRInfo.Controls.Add(Me.txt_Bezeichnung, 3, 1)
        Me.Table_DRInfo.Controls.Add(Me.txt_Aufbewahrungsort, 3, 2)
        Me.Table_DRInfo.Controls.Add(Me.txt_DatentraegerNr, 6, 1)
        Me.Table_DRInfo.Controls.Add(Me.txt_Datentraegernotiz, 3, 3)
        Me.Table_DRInfo.Controls.Add(Me.lbl_DRInfo, 6, 2)
        Me.Table_DRInfo.Location = New System.Drawing.Point(24, 8)
        Me.Table_DRInfo.MaximumSize = New System.Drawing.Size(6000, 400)
        Me.Table_DRInfo.MinimumSize = New System.Drawing.Size(200, 120)
        Me.Table_DRInfo.Name = "Table_DRInfo"
        Me.Table_DRInfo.RowCount = 5
        Me.Table_DRInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Table_DRInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Table_DRInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.Table_DRInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Table_DRInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Table_DRInfo.Size = New System.Drawing.Size(543, 160)
        Me.Table_DRInfo.TabIndex = 8
        '
        'txt_OrdnerNotiz
        '
        Me.txt_OrdnerNotiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_OrdnerNotiz.BackColor = System.Drawing.Color.Ivory
        '
        '
        '
        Me.txt_OrdnerNotiz.Border.Class = "TextBoxBorder"
        Me.txt_OrdnerNotiz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_OrdnerNotiz.Location = New System.Drawing.Point(176, 127)
        Me.txt_OrdnerNotiz.MaxLength = 29980
        Me.txt_OrdnerNotiz.Multiline = True
        Me.txt_OrdnerNotiz.Name = "txt_OrdnerNotiz"
        Me.txt_OrdnerNotiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_OrdnerNotiz.Size = New System.Drawing.Size(208, 30)
        Me.txt_OrdnerNotiz.TabIndex = 13
        Me.txt_OrdnerNotiz.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_OrdnerNotiz.WatermarkText = "Notiz"
        '
        'LabelX16
        '
        Me.LabelX16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Table_DRInfo.SetColumnSpan(Me.LabelX16, 3)
        Me.LabelX16.Location = New System.Drawing.Point(3, 127)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(167, 23)
        Me.LabelX16.TabIndex = 12
        Me.LabelX16.Text = "Notiz zu diesem Ordner:"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel_Datentraegerbezeichnung
        '
        Me.Panel_Datentraegerbezeichnung.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Datentraegerbezeichnung.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Table_DRInfo.SetColumnSpan(Me.Panel_Datentraegerbezeichnung, 7)
        Me.Panel_Datentraegerbezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Datentraegerbezeichnung.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Datentraegerbezeichnung.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Datentraegerbezeichnung.Name = "Panel_Datentraegerbezeichnung"
        Me.Panel_Datentraegerbezeichnung.Size = New System.Drawing.Size(537, 24)
        '
        '
        '
        Me.Panel_Datentraegerbezeichnung.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Datentraegerbezeichnung.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Datentraegerbezeichnung.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Datentraegerbezeichnung.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Datentraegerbezeichnung.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Datentraegerbezeichnung.Style.GradientAngle = 90
        Me.Panel_Datentraegerbezeichnung.Style.MarginLeft = 4
        Me.Panel_Datentraegerbezeichnung.TabIndex = 6
        Me.Panel_Datentraegerbezeichnung.Text = "PanelEx2"
        '
        'Image_Datentraeger
        '
        Me.Image_Datentraeger.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.Image_Datentraeger.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Image_Datentraeger.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Image_Datentraeger.Image = Global.RenleLor.My.Resources.Resources.DR_Removeable_32
        Me.Image_Datentraeger.Location = New System.Drawing.Point(3, 33)
        Me.Image_Datentraeger.Name = "Image_Datentraeger"
        Me.Table_DRInfo.SetRowSpan(Me.Image_Datentraeger, 2)
        Me.Image_Datentraeger.Size = New System.Drawing.Size(42, 52)
        Me.Image_Datentraeger.TabIndex = 0
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(61, 33)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(109, 23)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "Bezeichnung:"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(61, 62)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(109, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "Aufbewahrungsort:"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(400, 33)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(34, 23)
        Me.LabelX4.TabIndex = 4
        Me.LabelX4.Text = "Nr.:"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(400, 62)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(34, 23)
        Me.LabelX5.TabIndex = 5
        Me.LabelX5.Text = "Info:"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Table_DRInfo.SetColumnSpan(Me.LabelX3, 3)
        Me.LabelX3.Location = New System.Drawing.Point(3, 91)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(167, 23)
        Me.LabelX3.TabIndex = 3
        Me.LabelX3.Text = "Notiz zum Datenträger:"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txt_Bezeichnung
        '
        Me.txt_Bezeichnung.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Bezeichnung.Border.Class = "TextBoxBorder"
        Me.txt_Bezeichnung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Bezeichnung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bezeichnung.Location = New System.Drawing.Point(176, 33)
        Me.txt_Bezeichnung.MaxLength = 230
        Me.txt_Bezeichnung.Name = "txt_Bezeichnung"
        Me.txt_Bezeichnung.Size = New System.Drawing.Size(208, 23)
        Me.txt_Bezeichnung.TabIndex = 7
        Me.txt_Bezeichnung.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bezeichnung.WatermarkText = "Bezeichnung des Datenträgers"
        '
        'txt_Aufbewahrungsort
        '
        Me.txt_Aufbewahrungsort.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Aufbewahrungsort.Border.Class = "TextBoxBorder"
        Me.txt_Aufbewahrungsort.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Aufbewahrungsort.Location = New System.Drawing.Point(176, 62)
        Me.txt_Aufbewahrungsort.MaxLength = 230
        Me.txt_Aufbewahrungsort.Name = "txt_Aufbewahrungsort"
        Me.txt_Aufbewahrungsort.Size = New System.Drawing.Size(208, 23)
        Me.txt_Aufbewahrungsort.TabIndex = 8
        Me.txt_Aufbewahrungsort.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_Aufbewahrungsort.WatermarkText = "Aufbewahrungsort"
        '
        'txt_DatentraegerNr
        '
        Me.txt_DatentraegerNr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_DatentraegerNr.Border.Class = "TextBoxBorder"
        Me.txt_DatentraegerNr.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_DatentraegerNr.Location = New System.Drawing.Point(440, 33)
        Me.txt_DatentraegerNr.MaxLength = 230
        Me.txt_DatentraegerNr.Name = "txt_DatentraegerNr"
        Me.txt_DatentraegerNr.Size = New System.Drawing.Size(100, 23)
        Me.txt_DatentraegerNr.TabIndex = 9
        Me.txt_DatentraegerNr.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_DatentraegerNr.WatermarkText = "Eigene Nummer"
        '
        'txt_Datentraegernotiz
        '
        Me.txt_Datentraegernotiz.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Datentraegernotiz.BackColor = System.Drawing.Color.LightYellow
        '
        '
        '
        Me.txt_Datentraegernotiz.Border.Class = "TextBoxBorder"
        Me.txt_Datentraegernotiz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Datentraegernotiz.Location = New System.Drawing.Point(176, 91)
        Me.txt_Datentraegernotiz.MaxLength = 29980
        Me.txt_Datentraegernotiz.Multiline = True
        Me.txt_Datentraegernotiz.Name = "txt_Datentraegernotiz"
        Me.txt_Datentraegernotiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Datentraegernotiz.Size = New System.Drawing.Size(208, 30)
        Me.txt_Datentraegernotiz.TabIndex = 10
        Me.txt_Datentraegernotiz.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.txt_Datentraegernotiz.WatermarkText = "Notiz"
        '
        'lbl_DRInfo
        '
        Me.lbl_DRInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.lbl_DRInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_DRInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DRInfo.Location = New System.Drawing.Point(440, 62)
        Me.lbl_DRInfo.Name = "lbl_DRInfo"
        Me.lbl_DRInfo.PaddingTop = 2
        Me.Table_DRInfo.SetRowSpan(Me.lbl_DRInfo, 3)
        Me.lbl_DRInfo.Size = New System.Drawing.Size(100, 95)
        Me.lbl_DRInfo.TabIndex = 11
        Me.lbl_DRInfo.Text = "LabelX6"
        Me.lbl_DRInfo.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ExpandableSplitter_DateienVorschau
        '
        Me.ExpandableSplitter_DateienVorschau.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter_DateienVorschau.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExpandableSplitter_DateienVorschau.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandableSplitter_DateienVorschau.Expandable = False
        Me.ExpandableSplitter_DateienVorschau.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter_DateienVorschau.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter_DateienVorschau.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter_DateienVorschau.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandableSplitter_DateienVorschau.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.ExpandableSplitter_DateienVorschau.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter_DateienVorschau.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter_DateienVorschau.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(37, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter_DateienVorschau.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandableSplitter_DateienVorschau.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExpandableSplitter_DateienVorschau.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.ExpandableSplitter_DateienVorschau.Location = New System.Drawing.Point(521, 152)
        Me.ExpandableSplitter_DateienVorschau.Name = "ExpandableSplitter_DateienVorschau"
        Me.ExpandableSplitter_DateienVorschau.Size = New System.Drawing.Size(649, 6)
        Me.ExpandableSplitter_DateienVorschau.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter_DateienVorschau.TabIndex = 11
        Me.ExpandableSplitter_DateienVorschau.TabStop = False
        '
        'Panel_Vorschau
        '
        Me.Panel_Vorschau.Controls.Add(Me.TabControl_Preview)
        Me.Panel_Vorschau.Controls.Add(Me.lbl_InfoKeineVorschau)
        Me.Panel_Vorschau.Controls.Add(Me.PanelEx3)
        Me.Panel_Vorschau.Location = New System.Drawing.Point(776, 600)
        Me.Panel_Vorschau.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Panel_Vorschau.Name = "Panel_Vorschau"
        Me.Panel_Vorschau.Size = New System.Drawing.Size(516, 265)
        Me.Panel_Vorschau.TabIndex = 12
        '
        'TabControl_Preview
        '
        Me.TabControl_Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TabControl_Preview.CanReorderTabs = True
        Me.TabControl_Preview.Controls.Add(Me.TabControlPanel1)
        Me.TabControl_Preview.Controls.Add(Me.TabControlPanel5)
        Me.TabControl_Preview.Controls.Add(Me.TabControlPanel4)
        Me.TabControl_Preview.Controls.Add(Me.TabControlPanel3)
        Me.TabControl_Preview.Controls.Add(Me.TabControlPanel2)
        Me.TabControl_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Preview.Location = New System.Drawing.Point(0, 52)
        Me.TabControl_Preview.Name = "TabControl_Preview"
        Me.TabControl_Preview.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TabControl_Preview.SelectedTabIndex = 1
        Me.TabControl_Preview.Size = New System.Drawing.Size(516, 213)
        Me.TabControl_Preview.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Dock
        Me.TabControl_Preview.TabIndex = 3
        Me.TabControl_Preview.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl_Preview.Tabs.Add(Me.TabItem_Nix)
        Me.TabControl_Preview.Tabs.Add(Me.TabItem_pic)
        Me.TabControl_Preview.Tabs.Add(Me.TabItem_Txt)
        Me.TabControl_Preview.Tabs.Add(Me.TabItem_doc)
        Me.TabControl_Preview.Tabs.Add(Me.TabItem_Xls)
        Me.TabControl_Preview.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(516, 188)
        '
        '
        '
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem_Nix
        '
        'TabItem_Nix
        '
        Me.TabItem_Nix.AttachedControl = Me.TabControlPanel1
        Me.TabItem_Nix.Name = "TabItem_Nix"
        Me.TabItem_Nix.Text = "Nix"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.Grid_Preview)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(4)
        Me.TabControlPanel5.Size = New System.Drawing.Size(516, 188)
        '
        '
        '
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = 90
        Me.TabControlPanel5.TabIndex = 5
        Me.TabControlPanel5.TabItem = Me.TabItem_Xls
        '
        'Grid_Preview
        '
        Me.Grid_Preview.AllowEditing = False
        Me.Grid_Preview.BackColor = System.Drawing.Color.White
        Me.Grid_Preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Grid_Preview.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grid_Preview.ColumnInfo = "3,0,0,0,0,110,Columns:"
        Me.Grid_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Preview.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.Grid_Preview.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grid_Preview.ForeColor = System.Drawing.Color.Black
        Me.Grid_Preview.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.Grid_Preview.Location = New System.Drawing.Point(4, 4)
        Me.Grid_Preview.Name = "Grid_Preview"
        Me.Grid_Preview.Rows.Count = 5
        Me.Grid_Preview.Rows.DefaultSize = 22
        Me.Grid_Preview.Rows.Fixed = 0
        Me.Grid_Preview.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.Grid_Preview.Size = New System.Drawing.Size(508, 180)
        Me.Grid_Preview.StyleInfo = resources.GetString("Grid_Preview.StyleInfo")
        Me.Grid_Preview.TabIndex = 4
        Me.Grid_Preview.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.System
        '
        'TabItem_Xls
        '
        Me.TabItem_Xls.AttachedControl = Me.TabControlPanel5
        Me.TabItem_Xls.Name = "TabItem_Xls"
        Me.TabItem_Xls.Text = "Xls"
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.TextControl_Preview)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabControlPanel4.Size = New System.Drawing.Size(516, 188)
        '
        '
        '
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.Style.GradientAngle = 90
        Me.TabControlPanel4.TabIndex = 4
        Me.TabControlPanel4.TabItem = Me.TabItem_doc
        '
        'TextControl_Preview
        '
        Me.TextControl_Preview.BackColor = System.Drawing.Color.White
        Me.TextControl_Preview.BorderStyle = TXTextControl.BorderStyle.FixedSingle
        Me.TextControl_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextControl_Preview.EditMode = TXTextControl.EditMode.ReadOnly
        Me.TextControl_Preview.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl_Preview.Location = New System.Drawing.Point(4, 4)
        Me.TextControl_Preview.Name = "TextControl_Preview"
        Me.TextControl_Preview.Size = New System.Drawing.Size(508, 180)
        Me.TextControl_Preview.TabIndex = 0
        Me.TextControl_Preview.Text = "TextControl1"
        Me.TextControl_Preview.TextBackColor = System.Drawing.Color.White
        '
        'TabItem_doc
        '
        Me.TabItem_doc.AttachedControl = Me.TabControlPanel4
        Me.TabItem_doc.Name = "TabItem_doc"
        Me.TabItem_doc.Text = "Doc"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.TextBox_Preview)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabControlPanel3.Size = New System.Drawing.Size(516, 188)
        '
        '
        '
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 3
        Me.TabControlPanel3.TabItem = Me.TabItem_Txt
        '
        'TextBox_Preview
        '
        Me.TextBox_Preview.BackColor = System.Drawing.SystemColors.InactiveBorder
    End Sub
End Class
