Imports CircleProgresswait

Partial Class GB_Bestellform
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GB_Bestellform))
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.cmd_Zuruck = New System.Windows.Forms.Button
        Me.cmd_Weiter = New System.Windows.Forms.Button
        Me.cmd_Cancel = New System.Windows.Forms.Button
        Me.txt_Kto = New System.Windows.Forms.TextBox
        Me.txt_BLZ = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label58 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.PanelBeschr = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelAdresse = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.PanelAnschrift = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_Adresse_Vorname = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txt_Adresse_Name = New System.Windows.Forms.TextBox
        Me.txt_Adresse_Email = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_Adresse_Strasse = New System.Windows.Forms.TextBox
        Me.txt_Adresse_Telefon = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_Adresse_Hausnr = New System.Windows.Forms.TextBox
        Me.txt_Adresse_Ort = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_Adresse_PLZ = New System.Windows.Forms.TextBox
        Me.PanelFirmenname = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txt_Adresse_UstIDnr = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Adresse_Firma = New System.Windows.Forms.TextBox
        Me.txt_Adresse_Abteilung = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_Adresse_Bestellkenzeichen = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Combo5 = New System.Windows.Forms.ComboBox
        Me.PanelZahlung = New System.Windows.Forms.Panel
        Me.PanelRechnung = New System.Windows.Forms.Panel
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.PanelNachnahme = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.PanelVorauskasse = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.PanelCC = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.txt_CCpruefziffer = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txt_CCName = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ComboCCgueltigJahr = New System.Windows.Forms.ComboBox
        Me.ComboCCgueltigMonat = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txt_CCNr = New System.Windows.Forms.TextBox
        Me.PanelLS = New System.Windows.Forms.Panel
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_Kontoinhaber = New System.Windows.Forms.TextBox
        Me.txt_Bankname = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Combo4 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.Label60 = New System.Windows.Forms.Label
        Me.GB_Runder_Progresswait1 = New CircleProgresswait.GB_Runder_Progresswait
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button7 = New System.Windows.Forms.Button
        Me.cmd_Print = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.BGW_CheckObsolete = New System.ComponentModel.BackgroundWorker
        Me.BGW_LS = New System.ComponentModel.BackgroundWorker
        Me.Products1 = New RenleLor.de.dordavia.updateservice.products
        Me.PanelBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelBeschr.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelAdresse.SuspendLayout()
        Me.PanelAnschrift.SuspendLayout()
        Me.PanelFirmenname.SuspendLayout()
        Me.PanelZahlung.SuspendLayout()
        Me.PanelRechnung.SuspendLayout()
        Me.PanelNachnahme.SuspendLayout()
        Me.PanelVorauskasse.SuspendLayout()
        Me.PanelCC.SuspendLayout()
        Me.PanelLS.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTop.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBottom
        '
        Me.PanelBottom.BackgroundImage = CType(resources.GetObject("PanelBottom.BackgroundImage"), System.Drawing.Image)
        Me.PanelBottom.Controls.Add(Me.cmd_Zuruck)
        Me.PanelBottom.Controls.Add(Me.cmd_Weiter)
        Me.PanelBottom.Controls.Add(Me.cmd_Cancel)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 591)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(799, 43)
        Me.PanelBottom.TabIndex = 7
        '
        'cmd_Zuruck
        '
        Me.cmd_Zuruck.Enabled = False
        Me.cmd_Zuruck.Location = New System.Drawing.Point(492, 10)
        Me.cmd_Zuruck.Name = "cmd_Zuruck"
        Me.cmd_Zuruck.Size = New System.Drawing.Size(85, 26)
        Me.cmd_Zuruck.TabIndex = 9
        Me.cmd_Zuruck.Text = "&Zurück"
        Me.cmd_Zuruck.UseVisualStyleBackColor = True
        Me.cmd_Zuruck.Visible = False
        '
        'cmd_Weiter
        '
        Me.cmd_Weiter.Enabled = False
        Me.cmd_Weiter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Weiter.Location = New System.Drawing.Point(588, 10)
        Me.cmd_Weiter.Name = "cmd_Weiter"
        Me.cmd_Weiter.Size = New System.Drawing.Size(85, 26)
        Me.cmd_Weiter.TabIndex = 8
        Me.cmd_Weiter.Text = "&Weiter"
        Me.cmd_Weiter.UseVisualStyleBackColor = True
        Me.cmd_Weiter.Visible = False
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.Location = New System.Drawing.Point(364, 10)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.Size = New System.Drawing.Size(85, 26)
        Me.cmd_Cancel.TabIndex = 5
        Me.cmd_Cancel.Text = "&Abbrechen"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'txt_Kto
        '
        Me.txt_Kto.Location = New System.Drawing.Point(115, 4)
        Me.txt_Kto.MaxLength = 15
        Me.txt_Kto.Name = "txt_Kto"
        Me.txt_Kto.Size = New System.Drawing.Size(180, 21)
        Me.txt_Kto.TabIndex = 8
        '
        'txt_BLZ
        '
        Me.txt_BLZ.Location = New System.Drawing.Point(115, 28)
        Me.txt_BLZ.MaxLength = 15
        Me.txt_BLZ.Name = "txt_BLZ"
        Me.txt_BLZ.Size = New System.Drawing.Size(180, 21)
        Me.txt_BLZ.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(736, 588)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Test"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(759, 524)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Label1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.PanelBeschr)
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Location = New System.Drawing.Point(208, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(549, 420)
        Me.Panel1.TabIndex = 12
        Me.Panel1.Visible = False
        '
        'Button8
        '
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button8.Enabled = False
        Me.Button8.Image = My.Resources.Resources.BtnFlag_USA
        Me.Button8.Location = New System.Drawing.Point(356, 364)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(44, 44)
        Me.Button8.TabIndex = 10
        Me.ToolTip2.SetToolTip(Me.Button8, "United States (USA)")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(8, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(535, 32)
        Me.Label58.TabIndex = 9
        Me.Label58.Text = "Wählen Sie das Produkt, das Sie bestellen möchten. Anschliessend wählen Sie bitte " & _
            "das Land oder Region aus dem Sie bestellen."
        '
        'Button6
        '
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.Enabled = False
        Me.Button6.Image = My.Resources.Resources.BtnFlag_World
        Me.Button6.Location = New System.Drawing.Point(423, 364)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 44)
        Me.Button6.TabIndex = 8
        Me.ToolTip2.SetToolTip(Me.Button6, "einem Land das nicht der europäischen Union angehört.")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.Enabled = False
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(288, 364)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(44, 44)
        Me.Button5.TabIndex = 7
        Me.ToolTip2.SetToolTip(Me.Button5, "einem Mitgliedsstaat der europäischen Union")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button4.Enabled = False
        Me.Button4.Image = My.Resources.Resources.BtnFlag_Switzerland
        Me.Button4.Location = New System.Drawing.Point(220, 364)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 44)
        Me.Button4.TabIndex = 6
        Me.ToolTip2.SetToolTip(Me.Button4, "der Schweiz")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.Enabled = False
        Me.Button3.Image = My.Resources.Resources.BtnFlag_Austria
        Me.Button3.Location = New System.Drawing.Point(152, 364)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 44)
        Me.Button3.TabIndex = 5
        Me.ToolTip2.SetToolTip(Me.Button3, "Österreich")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.Enabled = False
        Me.Button2.Image = My.Resources.Resources.BtnFlag_Germany
        Me.Button2.Location = New System.Drawing.Point(84, 364)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 44)
        Me.Button2.TabIndex = 4
        Me.ToolTip2.SetToolTip(Me.Button2, "Deutschland")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PanelBeschr
        '
        Me.PanelBeschr.Controls.Add(Me.Label2)
        Me.PanelBeschr.Controls.Add(Me.Label3)
        Me.PanelBeschr.Location = New System.Drawing.Point(12, 204)
        Me.PanelBeschr.Name = "PanelBeschr"
        Me.PanelBeschr.Size = New System.Drawing.Size(524, 68)
        Me.PanelBeschr.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(524, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(516, 44)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.HideSelection = False
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(8, 48)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(532, 152)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 323
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 107
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "CD_mit_Regenbogen_32.png")
        Me.ImageList1.Images.SetKeyName(1, "Email_Brief_32.png")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PanelAdresse)
        Me.Panel2.Controls.Add(Me.Combo5)
        Me.Panel2.Controls.Add(Me.PanelZahlung)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Combo1)
        Me.Panel2.Location = New System.Drawing.Point(160, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(549, 484)
        Me.Panel2.TabIndex = 13
        Me.Panel2.Visible = False
        '
        'PanelAdresse
        '
        Me.PanelAdresse.Controls.Add(Me.Label29)
        Me.PanelAdresse.Controls.Add(Me.PanelAnschrift)
        Me.PanelAdresse.Controls.Add(Me.PanelFirmenname)
        Me.PanelAdresse.Controls.Add(Me.Label5)
        Me.PanelAdresse.Controls.Add(Me.Combo3)
        Me.PanelAdresse.Location = New System.Drawing.Point(3, 32)
        Me.PanelAdresse.Name = "PanelAdresse"
        Me.PanelAdresse.Size = New System.Drawing.Size(544, 244)
        Me.PanelAdresse.TabIndex = 3
        Me.PanelAdresse.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(212, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 13)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "●  Pflichtfelder"
        '
        'PanelAnschrift
        '
        Me.PanelAnschrift.Controls.Add(Me.Label39)
        Me.PanelAnschrift.Controls.Add(Me.Label38)
        Me.PanelAnschrift.Controls.Add(Me.Label37)
        Me.PanelAnschrift.Controls.Add(Me.Label36)
        Me.PanelAnschrift.Controls.Add(Me.Label35)
        Me.PanelAnschrift.Controls.Add(Me.Label34)
        Me.PanelAnschrift.Controls.Add(Me.Label33)
        Me.PanelAnschrift.Controls.Add(Me.Label32)
        Me.PanelAnschrift.Controls.Add(Me.Label9)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Vorname)
        Me.PanelAnschrift.Controls.Add(Me.Label16)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Name)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Email)
        Me.PanelAnschrift.Controls.Add(Me.Label10)
        Me.PanelAnschrift.Controls.Add(Me.Label15)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Strasse)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Telefon)
        Me.PanelAnschrift.Controls.Add(Me.Label11)
        Me.PanelAnschrift.Controls.Add(Me.Label14)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Hausnr)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_Ort)
        Me.PanelAnschrift.Controls.Add(Me.Label12)
        Me.PanelAnschrift.Controls.Add(Me.Label13)
        Me.PanelAnschrift.Controls.Add(Me.txt_Adresse_PLZ)
        Me.PanelAnschrift.Location = New System.Drawing.Point(0, 100)
        Me.PanelAnschrift.Name = "PanelAnschrift"
        Me.PanelAnschrift.Size = New System.Drawing.Size(540, 144)
        Me.PanelAnschrift.TabIndex = 26
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(76, 124)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(14, 13)
        Me.Label39.TabIndex = 36
        Me.Label39.Text = "●"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(76, 100)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(14, 13)
        Me.Label38.TabIndex = 35
        Me.Label38.Text = "●"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(255, 76)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(14, 13)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "●"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Red
        Me.Label36.Location = New System.Drawing.Point(76, 76)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(14, 13)
        Me.Label36.TabIndex = 33
        Me.Label36.Text = "●"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(432, 52)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(14, 13)
        Me.Label35.TabIndex = 32
        Me.Label35.Text = "●"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(76, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(14, 13)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "●"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(76, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(14, 13)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "●"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(76, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 29
        Me.Label32.Text = "●"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Vorname:"
        '
        'txt_Adresse_Vorname
        '
        Me.txt_Adresse_Vorname.Location = New System.Drawing.Point(92, 0)
        Me.txt_Adresse_Vorname.Name = "txt_Adresse_Vorname"
        Me.txt_Adresse_Vorname.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Vorname.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 124)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Email:"
        '
        'txt_Adresse_Name
        '
        Me.txt_Adresse_Name.Location = New System.Drawing.Point(92, 24)
        Me.txt_Adresse_Name.Name = "txt_Adresse_Name"
        Me.txt_Adresse_Name.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Name.TabIndex = 5
        '
        'txt_Adresse_Email
        '
        Me.txt_Adresse_Email.Location = New System.Drawing.Point(92, 120)
        Me.txt_Adresse_Email.Name = "txt_Adresse_Email"
        Me.txt_Adresse_Email.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Email.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Name:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Telefon:"
        '
        'txt_Adresse_Strasse
        '
        Me.txt_Adresse_Strasse.Location = New System.Drawing.Point(92, 48)
        Me.txt_Adresse_Strasse.Name = "txt_Adresse_Strasse"
        Me.txt_Adresse_Strasse.Size = New System.Drawing.Size(259, 21)
        Me.txt_Adresse_Strasse.TabIndex = 6
        '
        'txt_Adresse_Telefon
        '
        Me.txt_Adresse_Telefon.Location = New System.Drawing.Point(92, 96)
        Me.txt_Adresse_Telefon.Name = "txt_Adresse_Telefon"
        Me.txt_Adresse_Telefon.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Telefon.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Straße:"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(204, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Ort:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Adresse_Hausnr
        '
        Me.txt_Adresse_Hausnr.Location = New System.Drawing.Point(448, 48)
        Me.txt_Adresse_Hausnr.Name = "txt_Adresse_Hausnr"
        Me.txt_Adresse_Hausnr.Size = New System.Drawing.Size(88, 21)
        Me.txt_Adresse_Hausnr.TabIndex = 7
        '
        'txt_Adresse_Ort
        '
        Me.txt_Adresse_Ort.Location = New System.Drawing.Point(272, 72)
        Me.txt_Adresse_Ort.Name = "txt_Adresse_Ort"
        Me.txt_Adresse_Ort.Size = New System.Drawing.Size(264, 21)
        Me.txt_Adresse_Ort.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(356, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 12)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Haus-Nr.:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "PLZ:"
        '
        'txt_Adresse_PLZ
        '
        Me.txt_Adresse_PLZ.Location = New System.Drawing.Point(92, 72)
        Me.txt_Adresse_PLZ.Name = "txt_Adresse_PLZ"
        Me.txt_Adresse_PLZ.Size = New System.Drawing.Size(112, 21)
        Me.txt_Adresse_PLZ.TabIndex = 8
        '
        'PanelFirmenname
        '
        Me.PanelFirmenname.Controls.Add(Me.Label31)
        Me.PanelFirmenname.Controls.Add(Me.Label30)
        Me.PanelFirmenname.Controls.Add(Me.Label27)
        Me.PanelFirmenname.Controls.Add(Me.txt_Adresse_UstIDnr)
        Me.PanelFirmenname.Controls.Add(Me.Label6)
        Me.PanelFirmenname.Controls.Add(Me.txt_Adresse_Firma)
        Me.PanelFirmenname.Controls.Add(Me.txt_Adresse_Abteilung)
        Me.PanelFirmenname.Controls.Add(Me.Label7)
        Me.PanelFirmenname.Controls.Add(Me.txt_Adresse_Bestellkenzeichen)
        Me.PanelFirmenname.Controls.Add(Me.Label8)
        Me.PanelFirmenname.Location = New System.Drawing.Point(0, 28)
        Me.PanelFirmenname.Name = "PanelFirmenname"
        Me.PanelFirmenname.Size = New System.Drawing.Size(540, 69)
        Me.PanelFirmenname.TabIndex = 25
        Me.PanelFirmenname.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(388, 52)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 13)
        Me.Label31.TabIndex = 29
        Me.Label31.Text = "●"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(76, 4)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 28
        Me.Label30.Text = "●"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(311, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 13)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Ust.-ID-Nr.:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Adresse_UstIDnr
        '
        Me.txt_Adresse_UstIDnr.Location = New System.Drawing.Point(404, 48)
        Me.txt_Adresse_UstIDnr.Name = "txt_Adresse_UstIDnr"
        Me.txt_Adresse_UstIDnr.Size = New System.Drawing.Size(132, 21)
        Me.txt_Adresse_UstIDnr.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Firma:"
        '
        'txt_Adresse_Firma
        '
        Me.txt_Adresse_Firma.Location = New System.Drawing.Point(92, 0)
        Me.txt_Adresse_Firma.Name = "txt_Adresse_Firma"
        Me.txt_Adresse_Firma.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Firma.TabIndex = 0
        '
        'txt_Adresse_Abteilung
        '
        Me.txt_Adresse_Abteilung.Location = New System.Drawing.Point(92, 24)
        Me.txt_Adresse_Abteilung.Name = "txt_Adresse_Abteilung"
        Me.txt_Adresse_Abteilung.Size = New System.Drawing.Size(444, 21)
        Me.txt_Adresse_Abteilung.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Abteilung:"
        '
        'txt_Adresse_Bestellkenzeichen
        '
        Me.txt_Adresse_Bestellkenzeichen.Location = New System.Drawing.Point(184, 48)
        Me.txt_Adresse_Bestellkenzeichen.Name = "txt_Adresse_Bestellkenzeichen"
        Me.txt_Adresse_Bestellkenzeichen.Size = New System.Drawing.Size(119, 21)
        Me.txt_Adresse_Bestellkenzeichen.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(177, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Bestellkennzeichen:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Anrede:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(92, 4)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(100, 21)
        Me.Combo3.TabIndex = 1
        '
        'Combo5
        '
        Me.Combo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Location = New System.Drawing.Point(332, 8)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(203, 21)
        Me.Combo5.TabIndex = 5
        '
        'PanelZahlung
        '
        Me.PanelZahlung.Controls.Add(Me.PanelRechnung)
        Me.PanelZahlung.Controls.Add(Me.PanelNachnahme)
        Me.PanelZahlung.Controls.Add(Me.PanelVorauskasse)
        Me.PanelZahlung.Controls.Add(Me.PanelCC)
        Me.PanelZahlung.Controls.Add(Me.PanelLS)
        Me.PanelZahlung.Controls.Add(Me.Combo4)
        Me.PanelZahlung.Controls.Add(Me.Label17)
        Me.PanelZahlung.Location = New System.Drawing.Point(3, 280)
        Me.PanelZahlung.Name = "PanelZahlung"
        Me.PanelZahlung.Size = New System.Drawing.Size(532, 188)
        Me.PanelZahlung.TabIndex = 4
        Me.PanelZahlung.Visible = False
        '
        'PanelRechnung
        '
        Me.PanelRechnung.Controls.Add(Me.Label61)
        Me.PanelRechnung.Controls.Add(Me.Label57)
        Me.PanelRechnung.Location = New System.Drawing.Point(104, 56)
        Me.PanelRechnung.Name = "PanelRechnung"
        Me.PanelRechnung.Size = New System.Drawing.Size(364, 100)
        Me.PanelRechnung.TabIndex = 6
        Me.PanelRechnung.Visible = False
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(24, 24)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(332, 68)
        Me.Label61.TabIndex = 2
        Me.Label61.Text = "Die Ware wird sofort ausgeliefert mit Zahlungsziel 7 Tage netto, ohne Abzug. "
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(142, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Auf offene Rechnung"
        '
        'PanelNachnahme
        '
        Me.PanelNachnahme.Controls.Add(Me.Label47)
        Me.PanelNachnahme.Controls.Add(Me.Label25)
        Me.PanelNachnahme.Location = New System.Drawing.Point(136, 160)
        Me.PanelNachnahme.Name = "PanelNachnahme"
        Me.PanelNachnahme.Size = New System.Drawing.Size(364, 100)
        Me.PanelNachnahme.TabIndex = 4
        Me.PanelNachnahme.Visible = False
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(24, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(332, 72)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Bei Nachnahme bezahlen Sie die Ware an der Haustür bei Lieferung. Es enstehen wei" & _
            "tere Gebühren in Höhe von 10,- € sowie weitere Geldübermittlungsgebühren der Deu" & _
            "tschen Post AG."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 13)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Nachnahme"
        '
        'PanelVorauskasse
        '
        Me.PanelVorauskasse.Controls.Add(Me.Label46)
        Me.PanelVorauskasse.Controls.Add(Me.Label26)
        Me.PanelVorauskasse.Location = New System.Drawing.Point(40, 96)
        Me.PanelVorauskasse.Name = "PanelVorauskasse"
        Me.PanelVorauskasse.Size = New System.Drawing.Size(364, 100)
        Me.PanelVorauskasse.TabIndex = 5
        Me.PanelVorauskasse.Visible = False
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(12, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(344, 72)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = resources.GetString("Label46.Text")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(94, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Vorauskasse:"
        '
        'PanelCC
        '
        Me.PanelCC.Controls.Add(Me.Label52)
        Me.PanelCC.Controls.Add(Me.Label51)
        Me.PanelCC.Controls.Add(Me.Label50)
        Me.PanelCC.Controls.Add(Me.Label49)
        Me.PanelCC.Controls.Add(Me.Label48)
        Me.PanelCC.Controls.Add(Me.txt_CCpruefziffer)
        Me.PanelCC.Controls.Add(Me.Label28)
        Me.PanelCC.Controls.Add(Me.txt_CCName)
        Me.PanelCC.Controls.Add(Me.Label24)
        Me.PanelCC.Controls.Add(Me.ComboCCgueltigJahr)
        Me.PanelCC.Controls.Add(Me.ComboCCgueltigMonat)
        Me.PanelCC.Controls.Add(Me.Label23)
        Me.PanelCC.Controls.Add(Me.Label22)
        Me.PanelCC.Controls.Add(Me.txt_CCNr)
        Me.PanelCC.Location = New System.Drawing.Point(204, 28)
        Me.PanelCC.Name = "PanelCC"
        Me.PanelCC.Size = New System.Drawing.Size(364, 100)
        Me.PanelCC.TabIndex = 3
        Me.PanelCC.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Red
        Me.Label52.Location = New System.Drawing.Point(208, 32)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(14, 13)
        Me.Label52.TabIndex = 34
        Me.Label52.Text = "●"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Red
        Me.Label51.Location = New System.Drawing.Point(132, 80)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(14, 13)
        Me.Label51.TabIndex = 33
        Me.Label51.Text = "●"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Red
        Me.Label50.Location = New System.Drawing.Point(132, 56)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(14, 13)
        Me.Label50.TabIndex = 32
        Me.Label50.Text = "●"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(132, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(14, 13)
        Me.Label49.TabIndex = 31
        Me.Label49.Text = "●"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Red
        Me.Label48.Location = New System.Drawing.Point(132, 8)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 30
        Me.Label48.Text = "●"
        '
        'txt_CCpruefziffer
        '
        Me.txt_CCpruefziffer.Location = New System.Drawing.Point(148, 52)
        Me.txt_CCpruefziffer.MaxLength = 3
        Me.txt_CCpruefziffer.Name = "txt_CCpruefziffer"
        Me.txt_CCpruefziffer.Size = New System.Drawing.Size(48, 21)
        Me.txt_CCpruefziffer.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Prüfziffer:"
        '
        'txt_CCName
        '
        Me.txt_CCName.Location = New System.Drawing.Point(148, 76)
        Me.txt_CCName.Name = "txt_CCName"
        Me.txt_CCName.Size = New System.Drawing.Size(212, 21)
        Me.txt_CCName.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(125, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Name auf der Karte:"
        '
        'ComboCCgueltigJahr
        '
        Me.ComboCCgueltigJahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCCgueltigJahr.FormattingEnabled = True
        Me.ComboCCgueltigJahr.Location = New System.Drawing.Point(224, 28)
        Me.ComboCCgueltigJahr.Name = "ComboCCgueltigJahr"
        Me.ComboCCgueltigJahr.Size = New System.Drawing.Size(91, 21)
        Me.ComboCCgueltigJahr.TabIndex = 2
        '
        'ComboCCgueltigMonat
        '
        Me.ComboCCgueltigMonat.DropDownHeight = 158
        Me.ComboCCgueltigMonat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCCgueltigMonat.FormattingEnabled = True
        Me.ComboCCgueltigMonat.IntegralHeight = False
        Me.ComboCCgueltigMonat.Location = New System.Drawing.Point(148, 28)
        Me.ComboCCgueltigMonat.Name = "ComboCCgueltigMonat"
        Me.ComboCCgueltigMonat.Size = New System.Drawing.Size(56, 21)
        Me.ComboCCgueltigMonat.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Gültig bis:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Karten-Nummer:"
        '
        'txt_CCNr
        '
        Me.txt_CCNr.Location = New System.Drawing.Point(148, 4)
        Me.txt_CCNr.MaxLength = MwSt
        Me.txt_CCNr.Name = "txt_CCNr"
        Me.txt_CCNr.Size = New System.Drawing.Size(152, 21)
        Me.txt_CCNr.TabIndex = 0
        '
        'PanelLS
        '
        Me.PanelLS.Controls.Add(Me.PictureBox6)
        Me.PanelLS.Controls.Add(Me.Label56)
        Me.PanelLS.Controls.Add(Me.Label55)
        Me.PanelLS.Controls.Add(Me.Label54)
        Me.PanelLS.Controls.Add(Me.Label53)
        Me.PanelLS.Controls.Add(Me.Label21)
        Me.PanelLS.Controls.Add(Me.Label20)
        Me.PanelLS.Controls.Add(Me.txt_Kontoinhaber)
        Me.PanelLS.Controls.Add(Me.txt_Bankname)
        Me.PanelLS.Controls.Add(Me.Label19)
        Me.PanelLS.Controls.Add(Me.Label18)
        Me.PanelLS.Controls.Add(Me.txt_BLZ)
        Me.PanelLS.Controls.Add(Me.txt_Kto)
        Me.PanelLS.Location = New System.Drawing.Point(3, 28)
        Me.PanelLS.Name = "PanelLS"
        Me.PanelLS.Size = New System.Drawing.Size(364, 100)
        Me.PanelLS.TabIndex = 2
        Me.PanelLS.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(300, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 35
        Me.PictureBox6.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox6, resources.GetString("PictureBox6.ToolTip"))
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Red
        Me.Label56.Location = New System.Drawing.Point(100, 80)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(14, 13)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "●"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Red
        Me.Label55.Location = New System.Drawing.Point(100, 56)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(14, 13)
        Me.Label55.TabIndex = 33
        Me.Label55.Text = "●"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Red
        Me.Label54.Location = New System.Drawing.Point(100, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 13)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "●"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Red
        Me.Label53.Location = New System.Drawing.Point(100, 8)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(14, 13)
        Me.Label53.TabIndex = 31
        Me.Label53.Text = "●"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Kontoinhaber:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Bankname:"
        '
        'txt_Kontoinhaber
        '
        Me.txt_Kontoinhaber.Location = New System.Drawing.Point(115, 76)
        Me.txt_Kontoinhaber.Name = "txt_Kontoinhaber"
        Me.txt_Kontoinhaber.Size = New System.Drawing.Size(231, 21)
        Me.txt_Kontoinhaber.TabIndex = 12
        '
        'txt_Bankname
        '
        Me.txt_Bankname.Location = New System.Drawing.Point(115, 52)
        Me.txt_Bankname.Name = "txt_Bankname"
        Me.txt_Bankname.Size = New System.Drawing.Size(231, 21)
        Me.txt_Bankname.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Bankleitzahl:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Kontonummer:"
        '
        'Combo4
        '
        Me.Combo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo4.FormattingEnabled = True
        Me.Combo4.Location = New System.Drawing.Point(255, 4)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(268, 21)
        Me.Combo4.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(240, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Wählen Sie die gewünschte Zahlungsart:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(196, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Aus welchem Land bestellen Sie?"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(236, 8)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(203, 21)
        Me.Combo1.TabIndex = 0
        '
        'PanelTop
        '
        Me.PanelTop.BackgroundImage = CType(resources.GetObject("PanelTop.BackgroundImage"), System.Drawing.Image)
        Me.PanelTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelTop.Controls.Add(Me.Label41)
        Me.PanelTop.Controls.Add(Me.Label40)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(799, 56)
        Me.PanelTop.TabIndex = 14
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(24, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 23)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = "Label41"
        Me.Label41.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label40.Location = New System.Drawing.Point(24, 8)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(125, 16)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Bestellassistent"
        '
        'PanelLeft
        '
        Me.PanelLeft.BackgroundImage = CType(resources.GetObject("PanelLeft.BackgroundImage"), System.Drawing.Image)
        Me.PanelLeft.Controls.Add(Me.Label60)
        Me.PanelLeft.Controls.Add(Me.GB_Runder_Progresswait1)
        Me.PanelLeft.Controls.Add(Me.PictureBox5)
        Me.PanelLeft.Controls.Add(Me.PictureBox4)
        Me.PanelLeft.Controls.Add(Me.PictureBox3)
        Me.PanelLeft.Controls.Add(Me.PictureBox2)
        Me.PanelLeft.Controls.Add(Me.PictureBox1)
        Me.PanelLeft.Controls.Add(Me.Label45)
        Me.PanelLeft.Controls.Add(Me.Label44)
        Me.PanelLeft.Controls.Add(Me.Label43)
        Me.PanelLeft.Controls.Add(Me.Label42)
        Me.PanelLeft.Location = New System.Drawing.Point(0, 56)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(160, 420)
        Me.PanelLeft.TabIndex = 15
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(8, 356)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(143, 48)
        Me.Label60.TabIndex = 11
        Me.Label60.Text = "Label60"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GB_Runder_Progresswait1
        '
        Me.GB_Runder_Progresswait1.BackColor = System.Drawing.Color.Transparent
        Me.GB_Runder_Progresswait1.BackgroundImage = CType(resources.GetObject("GB_Runder_Progresswait1.BackgroundImage"), System.Drawing.Image)
        Me.GB_Runder_Progresswait1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GB_Runder_Progresswait1.ChangeIntervallms = 150
        Me.GB_Runder_Progresswait1.HintergrundFarbe = System.Drawing.Color.Transparent
        Me.GB_Runder_Progresswait1.isRunning = False
        Me.GB_Runder_Progresswait1.Location = New System.Drawing.Point(62, 320)
        Me.GB_Runder_Progresswait1.MaximumSize = New System.Drawing.Size(37, 32)
        Me.GB_Runder_Progresswait1.MinimumSize = New System.Drawing.Size(37, 32)
        Me.GB_Runder_Progresswait1.Name = "GB_Runder_Progresswait1"
        Me.GB_Runder_Progresswait1.PictureIndex = 0
        Me.GB_Runder_Progresswait1.Size = New System.Drawing.Size(37, 32)
        Me.GB_Runder_Progresswait1.StoppShowEmty = True
        Me.GB_Runder_Progresswait1.StoppShowFull = True
        Me.GB_Runder_Progresswait1.TabIndex = 10
        Me.GB_Runder_Progresswait1.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(52, 28)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 8
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox4.Location = New System.Drawing.Point(8, 252)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 7
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox3.Location = New System.Drawing.Point(8, 204)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.Location = New System.Drawing.Point(8, 156)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(8, 108)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.ForeColor = System.Drawing.Color.Silver
        Me.Label45.Location = New System.Drawing.Point(24, 254)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(111, 13)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "Bestellung senden"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.ForeColor = System.Drawing.Color.Silver
        Me.Label44.Location = New System.Drawing.Point(24, 206)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(124, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Angaben überprüfen"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.Silver
        Me.Label43.Location = New System.Drawing.Point(24, 158)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(132, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Anschrift und Zahlung"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(24, 110)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(115, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Produkt auswählen"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 25000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Überprüfung von Bankleitzahl und Kontonummer"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.cmd_Print)
        Me.Panel3.Controls.Add(Me.RichTextBox1)
        Me.Panel3.Location = New System.Drawing.Point(248, 160)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(549, 420)
        Me.Panel3.TabIndex = 16
        Me.Panel3.Visible = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.Resources.Email_Brief_16
        Me.Button7.Location = New System.Drawing.Point(364, 390)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(171, 26)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "Per Email senden"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cmd_Print
        '
        Me.cmd_Print.Image = My.Resources.Resources.Drucker_Standard_16
        Me.cmd_Print.Location = New System.Drawing.Point(16, 390)
        Me.cmd_Print.Name = "cmd_Print"
        Me.cmd_Print.Size = New System.Drawing.Size(92, 26)
        Me.cmd_Print.TabIndex = 1
        Me.cmd_Print.Text = "Drucken"
        Me.cmd_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Print.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(20, 20, 20, 20)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(548, 388)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 1
        Me.ToolTip2.AutoPopDelay = 25000
        Me.ToolTip2.InitialDelay = 1
        Me.ToolTip2.IsBalloon = True
        Me.ToolTip2.ReshowDelay = 0
        Me.ToolTip2.ShowAlways = True
        Me.ToolTip2.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip2.ToolTipTitle = "Ich bestelle aus..."
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label66)
        Me.Panel4.Controls.Add(Me.Label65)
        Me.Panel4.Controls.Add(Me.Label64)
        Me.Panel4.Controls.Add(Me.Label63)
        Me.Panel4.Controls.Add(Me.Label62)
        Me.Panel4.Controls.Add(Me.Label59)
        Me.Panel4.Location = New System.Drawing.Point(168, 100)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(549, 420)
        Me.Panel4.TabIndex = 17
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(59, 340)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(423, 20)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "Vielen Dank für Ihre Bestellung!"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(59, 220)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(423, 60)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "Mit Ihrem persönlichen und eindeutigen Lizenzcode können Sie dann die Vollversion " & _
            "nutzen."
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(59, 144)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(423, 60)
        Me.Label64.TabIndex = 4
        Me.Label64.Text = resources.GetString("Label64.Text")
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(59, 92)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(423, 32)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "In der Regel wird Ihre Bestellung innerhalb eines Werktages ausgeführt."
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(59, 56)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(423, 32)
        Me.Label62.TabIndex = 1
        Me.Label62.Text = "Ihre Bestellung wird schnellstmöglich bearbeitet."
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(12, 12)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(205, 13)
        Me.Label59.TabIndex = 0
        Me.Label59.Text = "Bestellvorgang abgeschlossen"
        '
        'BGW_CheckObsolete
        '
        '
        'BGW_LS
        '
        '
        'Products1
        '
        Me.Products1.Credentials = Nothing
        Me.Products1.Timeout = 15000
        Me.Products1.Url = My.Settings.StartmitNET20_de_dordavia_updateservice_products
        Me.Products1.UseDefaultCredentials = False
        '
        'GB_Bestellform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 634)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GB_Bestellform"
        Me.Text = "GB_Bestellform"
        Me.PanelBottom.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelBeschr.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelAdresse.ResumeLayout(False)
        Me.PanelAdresse.PerformLayout()
        Me.PanelAnschrift.ResumeLayout(False)
        Me.PanelAnschrift.PerformLayout()
        Me.PanelFirmenname.ResumeLayout(False)
        Me.PanelFirmenname.PerformLayout()
        Me.PanelZahlung.ResumeLayout(False)
        Me.PanelZahlung.PerformLayout()
        Me.PanelRechnung.ResumeLayout(False)
        Me.PanelRechnung.PerformLayout()
        Me.PanelNachnahme.ResumeLayout(False)
        Me.PanelNachnahme.PerformLayout()
        Me.PanelVorauskasse.ResumeLayout(False)
        Me.PanelVorauskasse.PerformLayout()
        Me.PanelCC.ResumeLayout(False)
        Me.PanelCC.PerformLayout()
        Me.PanelLS.ResumeLayout(False)
        Me.PanelLS.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeft.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
