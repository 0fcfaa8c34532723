<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DRInfos
    Inherits DevComponents.DotNetBar.Office2007Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DRInfos))
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.img_DriveIcon = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.TableLayoutPanel_DoubleBuffered1 = New RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered(Me.components)
        Me.C1Chart1 = New C1.Win.C1Chart.C1Chart
        Me.txt_Bezeichnung = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.txt_DatentraegerNr = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Aufbewahrungsort = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.txt_Datentraegernotiz = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX
        Me.lbl_Typ = New DevComponents.DotNetBar.LabelX
        Me.lbl_OrigLW = New DevComponents.DotNetBar.LabelX
        Me.lbl_OrigVolumelabel = New DevComponents.DotNetBar.LabelX
        Me.lbl_Dateisystem = New DevComponents.DotNetBar.LabelX
        Me.lbl_Archivdatum = New DevComponents.DotNetBar.LabelX
        Me.lbl_Gesamt = New DevComponents.DotNetBar.LabelX
        Me.lbl_Belegt = New DevComponents.DotNetBar.LabelX
        Me.lbl_Frei = New DevComponents.DotNetBar.LabelX
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_DoubleBuffered1.SuspendLayout()
        CType(Me.C1Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmr_Load
        '
        '
        'Bar1
        '
        Me.Bar1.AccessibleDescription = "Bar1 (Bar1)"
        Me.Bar1.AccessibleName = "Bar1"
        Me.Bar1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Location = New System.Drawing.Point(0, 460)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(728, 25)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.Bar1.TabIndex = 8
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'SuperTooltip1
        '
        Me.SuperTooltip1.DefaultFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTooltip1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.SuperTooltip1.MinimumTooltipSize = New System.Drawing.Size(250, 24)
        '
        'img_DriveIcon
        '
        Me.img_DriveIcon.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.img_DriveIcon.Image = My.Resources.DR_Other_32
        Me.img_DriveIcon.Location = New System.Drawing.Point(12, 16)
        Me.img_DriveIcon.Name = "img_DriveIcon"
        Me.img_DriveIcon.Size = New System.Drawing.Size(42, 60)
        Me.img_DriveIcon.TabIndex = 9
        '
        'TableLayoutPanel_DoubleBuffered1
        '
        Me.TableLayoutPanel_DoubleBuffered1.ColumnCount = 5
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel_DoubleBuffered1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.C1Chart1, 1, 11)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Bezeichnung, 1, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.btn_Abbrechen, 4, 11)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX2, 3, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX3, 0, 1)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_DatentraegerNr, 4, 0)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Aufbewahrungsort, 1, 1)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX4, 0, 2)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.txt_Datentraegernotiz, 1, 2)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX5, 0, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX6, 2, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX7, 0, 6)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX8, 0, 7)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX9, 2, 6)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX10, 0, 9)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX11, 0, 10)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.LabelX12, 2, 9)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Typ, 1, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_OrigLW, 1, 6)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_OrigVolumelabel, 1, 7)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Dateisystem, 4, 5)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Archivdatum, 4, 6)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Gesamt, 4, 9)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Belegt, 1, 9)
        Me.TableLayoutPanel_DoubleBuffered1.Controls.Add(Me.lbl_Frei, 1, 10)
        Me.TableLayoutPanel_DoubleBuffered1.Location = New System.Drawing.Point(64, 12)
        Me.TableLayoutPanel_DoubleBuffered1.Name = "TableLayoutPanel_DoubleBuffered1"
        Me.TableLayoutPanel_DoubleBuffered1.RowCount = 12
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel_DoubleBuffered1.Size = New System.Drawing.Size(656, 440)
        Me.TableLayoutPanel_DoubleBuffered1.TabIndex = 10
        '
        'C1Chart1
        '
        Me.C1Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.C1Chart1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.C1Chart1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.C1Chart1.Location = New System.Drawing.Point(183, 284)
        Me.C1Chart1.Name = "C1Chart1"
        Me.C1Chart1.PropBag = resources.GetString("C1Chart1.PropBag")
        Me.C1Chart1.Size = New System.Drawing.Size(252, 153)
        Me.C1Chart1.TabIndex = 11
        Me.C1Chart1.UseDoubleBuffer = True
        '
        'txt_Bezeichnung
        '
        Me.txt_Bezeichnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Bezeichnung.Border.Class = "TextBoxBorder"
        Me.txt_Bezeichnung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bezeichnung.Location = New System.Drawing.Point(183, 3)
        Me.txt_Bezeichnung.Name = "txt_Bezeichnung"
        Me.txt_Bezeichnung.Size = New System.Drawing.Size(252, 23)
        Me.txt_Bezeichnung.TabIndex = 8
        '
        'LabelX1
        '
        Me.LabelX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX1.Location = New System.Drawing.Point(3, 3)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(174, 24)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Bezeichnung:"
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btn_Abbrechen.Enabled = False
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(531, 411)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(122, 26)
        Me.btn_Abbrechen.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btn_Abbrechen.TabIndex = 7
        Me.btn_Abbrechen.Text = "&Schließen"
        '
        'LabelX2
        '
        Me.LabelX2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX2.Location = New System.Drawing.Point(471, 3)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(54, 24)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "Nr.:"
        '
        'LabelX3
        '
        Me.LabelX3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX3.Location = New System.Drawing.Point(3, 33)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(174, 24)
        Me.LabelX3.TabIndex = 2
        Me.LabelX3.Text = "Aufbewahrungsort:"
        '
        'txt_DatentraegerNr
        '
        Me.txt_DatentraegerNr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_DatentraegerNr.Border.Class = "TextBoxBorder"
        Me.txt_DatentraegerNr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_DatentraegerNr.Location = New System.Drawing.Point(531, 3)
        Me.txt_DatentraegerNr.Name = "txt_DatentraegerNr"
        Me.txt_DatentraegerNr.Size = New System.Drawing.Size(122, 23)
        Me.txt_DatentraegerNr.TabIndex = 9
        '
        'txt_Aufbewahrungsort
        '
        Me.txt_Aufbewahrungsort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txt_Aufbewahrungsort.Border.Class = "TextBoxBorder"
        Me.txt_Aufbewahrungsort.Location = New System.Drawing.Point(183, 33)
        Me.txt_Aufbewahrungsort.Name = "txt_Aufbewahrungsort"
        Me.txt_Aufbewahrungsort.Size = New System.Drawing.Size(252, 23)
        Me.txt_Aufbewahrungsort.TabIndex = 10
        '
        'LabelX4
        '
        Me.LabelX4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX4.Location = New System.Drawing.Point(3, 63)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(174, 24)
        Me.LabelX4.TabIndex = 11
        Me.LabelX4.Text = "Datenträger-Notiz:"
        '
        'txt_Datentraegernotiz
        '
        Me.txt_Datentraegernotiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txt_Datentraegernotiz.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.txt_Datentraegernotiz.Border.Class = "TextBoxBorder"
        Me.TableLayoutPanel_DoubleBuffered1.SetColumnSpan(Me.txt_Datentraegernotiz, 4)
        Me.txt_Datentraegernotiz.Location = New System.Drawing.Point(183, 63)
        Me.txt_Datentraegernotiz.Multiline = True
        Me.txt_Datentraegernotiz.Name = "txt_Datentraegernotiz"
        Me.TableLayoutPanel_DoubleBuffered1.SetRowSpan(Me.txt_Datentraegernotiz, 2)
        Me.txt_Datentraegernotiz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Datentraegernotiz.Size = New System.Drawing.Size(470, 54)
        Me.txt_Datentraegernotiz.TabIndex = 12
        '
        'LabelX5
        '
        Me.LabelX5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX5.Location = New System.Drawing.Point(3, 146)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(174, 17)
        Me.LabelX5.TabIndex = 13
        Me.LabelX5.Text = "Typ:"
        '
        'LabelX6
        '
        Me.LabelX6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_DoubleBuffered1.SetColumnSpan(Me.LabelX6, 2)
        Me.LabelX6.Location = New System.Drawing.Point(441, 146)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(84, 17)
        Me.LabelX6.TabIndex = 14
        Me.LabelX6.Text = "Dateisystem:"
        '
        'LabelX7
        '
        Me.LabelX7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX7.Location = New System.Drawing.Point(3, 169)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(174, 17)
        Me.LabelX7.TabIndex = 15
        Me.LabelX7.Text = "Original Laufwerks Buchstabe:"
        '
        'LabelX8
        '
        Me.LabelX8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX8.Location = New System.Drawing.Point(3, 192)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(174, 17)
        Me.LabelX8.TabIndex = 16
        Me.LabelX8.Text = "Original Laufwerksbezeichnung:"
        '
        'LabelX9
        '
        Me.LabelX9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_DoubleBuffered1.SetColumnSpan(Me.LabelX9, 2)
        Me.LabelX9.Location = New System.Drawing.Point(441, 169)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(84, 17)
        Me.LabelX9.TabIndex = 17
        Me.LabelX9.Text = "Archiviert am:"
        '
        'LabelX10
        '
        Me.LabelX10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX10.Image = My.Resources.Blau_16
        Me.LabelX10.Location = New System.Drawing.Point(3, 238)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(174, 17)
        Me.LabelX10.TabIndex = 18
        Me.LabelX10.Text = "Belegter Speicher:"
        '
        'LabelX11
        '
        Me.LabelX11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LabelX11.Image = My.Resources.Magenta_16
        Me.LabelX11.Location = New System.Drawing.Point(3, 261)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(174, 17)
        Me.LabelX11.TabIndex = 19
        Me.LabelX11.Text = "Freier Speicher:"
        '
        'LabelX12
        '
        Me.LabelX12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_DoubleBuffered1.SetColumnSpan(Me.LabelX12, 2)
        Me.LabelX12.Location = New System.Drawing.Point(441, 238)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(84, 17)
        Me.LabelX12.TabIndex = 20
        Me.LabelX12.Text = "Gesamt:"
        '
        'lbl_Typ
        '
        Me.lbl_Typ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Typ.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Typ.Location = New System.Drawing.Point(183, 146)
        Me.lbl_Typ.Name = "lbl_Typ"
        Me.lbl_Typ.Size = New System.Drawing.Size(252, 17)
        Me.lbl_Typ.TabIndex = 21
        '
        'lbl_OrigLW
        '
        Me.lbl_OrigLW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_OrigLW.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OrigLW.Location = New System.Drawing.Point(183, 169)
        Me.lbl_OrigLW.Name = "lbl_OrigLW"
        Me.lbl_OrigLW.Size = New System.Drawing.Size(252, 17)
        Me.lbl_OrigLW.TabIndex = 22
        '
        'lbl_OrigVolumelabel
        '
        Me.lbl_OrigVolumelabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_OrigVolumelabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OrigVolumelabel.Location = New System.Drawing.Point(183, 192)
        Me.lbl_OrigVolumelabel.Name = "lbl_OrigVolumelabel"
        Me.lbl_OrigVolumelabel.Size = New System.Drawing.Size(252, 17)
        Me.lbl_OrigVolumelabel.TabIndex = 23
        '
        'lbl_Dateisystem
        '
        Me.lbl_Dateisystem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Dateisystem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Dateisystem.Location = New System.Drawing.Point(531, 146)
        Me.lbl_Dateisystem.Name = "lbl_Dateisystem"
        Me.lbl_Dateisystem.Size = New System.Drawing.Size(122, 17)
        Me.lbl_Dateisystem.TabIndex = 24
        '
        'lbl_Archivdatum
        '
        Me.lbl_Archivdatum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Archivdatum.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Archivdatum.Location = New System.Drawing.Point(531, 169)
        Me.lbl_Archivdatum.Name = "lbl_Archivdatum"
        Me.lbl_Archivdatum.Size = New System.Drawing.Size(122, 17)
        Me.lbl_Archivdatum.TabIndex = 25
        '
        'lbl_Gesamt
        '
        Me.lbl_Gesamt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Gesamt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Gesamt.Location = New System.Drawing.Point(531, 238)
        Me.lbl_Gesamt.Name = "lbl_Gesamt"
        Me.lbl_Gesamt.Size = New System.Drawing.Size(122, 17)
        Me.lbl_Gesamt.TabIndex = 26
        '
        'lbl_Belegt
        '
        Me.lbl_Belegt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Belegt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Belegt.Location = New System.Drawing.Point(183, 238)
        Me.lbl_Belegt.Name = "lbl_Belegt"
        Me.lbl_Belegt.Size = New System.Drawing.Size(252, 17)
        Me.lbl_Belegt.TabIndex = 27
        '
        'lbl_Frei
        '
        Me.lbl_Frei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lbl_Frei.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Frei.Location = New System.Drawing.Point(183, 261)
        Me.lbl_Frei.Name = "lbl_Frei"
        Me.lbl_Frei.Size = New System.Drawing.Size(252, 17)
        Me.lbl_Frei.TabIndex = 28
        '
        'frm_DRInfos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(728, 485)
        Me.Controls.Add(Me.TableLayoutPanel_DoubleBuffered1)
        Me.Controls.Add(Me.img_DriveIcon)
        Me.Controls.Add(Me.Bar1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_DRInfos"
        Me.Text = "Datenträger Informationen"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_DoubleBuffered1.ResumeLayout(False)
        CType(Me.C1Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents img_DriveIcon As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents TableLayoutPanel_DoubleBuffered1 As RenleLor.DordaVia.TableLayoutPanel_DoubleBuffered
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_Bezeichnung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_DatentraegerNr As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_Aufbewahrungsort As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_Datentraegernotiz As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents C1Chart1 As C1.Win.C1Chart.C1Chart
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Typ As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_OrigLW As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_OrigVolumelabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Dateisystem As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Archivdatum As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Gesamt As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Belegt As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_Frei As DevComponents.DotNetBar.LabelX
End Class
