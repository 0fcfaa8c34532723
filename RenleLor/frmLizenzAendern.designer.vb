<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLizenzAendern
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLizenzAendern))
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX()
        Me.cmd_OKLiz = New DevComponents.DotNetBar.ButtonX()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtLizBox1 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtLizBox2 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtLizBox3 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtLizBox4 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtLizBox5 = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel_Benutzerinfo = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRegName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtRegCompany = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel_Liz_Netzwerk = New DevComponents.DotNetBar.PanelEx()
        Me.Panel_Liz_Edition = New DevComponents.DotNetBar.PanelEx()
        Me.PanelFull = New System.Windows.Forms.Panel()
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Benutzerinfo.SuspendLayout()
        Me.PanelFull.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(424, 404)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(104, 28)
        Me.btn_Abbrechen.TabIndex = 8
        Me.btn_Abbrechen.Text = "&Abbrechen"
        '
        'cmd_OKLiz
        '
        Me.cmd_OKLiz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmd_OKLiz.AntiAlias = True
        Me.cmd_OKLiz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmd_OKLiz.Enabled = False
        Me.cmd_OKLiz.FocusCuesEnabled = False
        Me.cmd_OKLiz.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_OKLiz.Location = New System.Drawing.Point(312, 404)
        Me.cmd_OKLiz.Name = "cmd_OKLiz"
        Me.cmd_OKLiz.Size = New System.Drawing.Size(104, 28)
        Me.cmd_OKLiz.TabIndex = 7
        Me.cmd_OKLiz.Text = "&OK"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(152, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(380, 51)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Geben Sie jetzt Ihren (neuen) Lizenzcode ein. Sie haben Ihren Lizenzcode entweder" & _
    " per Email erhalten, oder Sie finden diesen auf der Rückseite des CD/DVD Covers."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(180, 132)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 15)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Label15"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(524, 102)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 18)
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'TxtLizBox1
        '
        Me.TxtLizBox1.Border.Class = "TextBoxBorder"
        Me.TxtLizBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLizBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLizBox1.Location = New System.Drawing.Point(148, 102)
        Me.TxtLizBox1.MaxLength = 29
        Me.TxtLizBox1.Name = "TxtLizBox1"
        Me.TxtLizBox1.Size = New System.Drawing.Size(68, 21)
        Me.TxtLizBox1.TabIndex = 0
        Me.TxtLizBox1.WatermarkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TxtLizBox2
        '
        Me.TxtLizBox2.Border.Class = "TextBoxBorder"
        Me.TxtLizBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLizBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLizBox2.Location = New System.Drawing.Point(224, 102)
        Me.TxtLizBox2.MaxLength = 29
        Me.TxtLizBox2.Name = "TxtLizBox2"
        Me.TxtLizBox2.Size = New System.Drawing.Size(68, 21)
        Me.TxtLizBox2.TabIndex = 1
        Me.TxtLizBox2.WatermarkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TxtLizBox3
        '
        Me.TxtLizBox3.Border.Class = "TextBoxBorder"
        Me.TxtLizBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLizBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLizBox3.Location = New System.Drawing.Point(300, 102)
        Me.TxtLizBox3.MaxLength = 29
        Me.TxtLizBox3.Name = "TxtLizBox3"
        Me.TxtLizBox3.Size = New System.Drawing.Size(68, 21)
        Me.TxtLizBox3.TabIndex = 2
        Me.TxtLizBox3.WatermarkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TxtLizBox4
        '
        Me.TxtLizBox4.Border.Class = "TextBoxBorder"
        Me.TxtLizBox4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLizBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLizBox4.Location = New System.Drawing.Point(376, 102)
        Me.TxtLizBox4.MaxLength = 29
        Me.TxtLizBox4.Name = "TxtLizBox4"
        Me.TxtLizBox4.Size = New System.Drawing.Size(68, 21)
        Me.TxtLizBox4.TabIndex = 3
        Me.TxtLizBox4.WatermarkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'TxtLizBox5
        '
        Me.TxtLizBox5.Border.Class = "TextBoxBorder"
        Me.TxtLizBox5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLizBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLizBox5.Location = New System.Drawing.Point(452, 102)
        Me.TxtLizBox5.MaxLength = 29
        Me.TxtLizBox5.Name = "TxtLizBox5"
        Me.TxtLizBox5.Size = New System.Drawing.Size(68, 21)
        Me.TxtLizBox5.TabIndex = 4
        Me.TxtLizBox5.WatermarkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(442, 106)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(12, 15)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "-"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(366, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(290, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "-"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(214, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "-"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(140, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 23)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Lizenzcode"
        '
        'Panel_Benutzerinfo
        '
        Me.Panel_Benutzerinfo.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Benutzerinfo.Controls.Add(Me.Label18)
        Me.Panel_Benutzerinfo.Controls.Add(Me.txtRegName)
        Me.Panel_Benutzerinfo.Controls.Add(Me.Label17)
        Me.Panel_Benutzerinfo.Controls.Add(Me.txtRegCompany)
        Me.Panel_Benutzerinfo.Controls.Add(Me.Label16)
        Me.Panel_Benutzerinfo.Location = New System.Drawing.Point(144, 205)
        Me.Panel_Benutzerinfo.Name = "Panel_Benutzerinfo"
        Me.Panel_Benutzerinfo.Size = New System.Drawing.Size(392, 97)
        Me.Panel_Benutzerinfo.TabIndex = 34
        Me.Panel_Benutzerinfo.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(328, 15)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Geben Sie Ihren Namen und optional Ihren Firmennamen an:"
        '
        'txtRegName
        '
        Me.txtRegName.Border.Class = "TextBoxBorder"
        Me.txtRegName.Location = New System.Drawing.Point(100, 32)
        Me.txtRegName.Name = "txtRegName"
        Me.txtRegName.Size = New System.Drawing.Size(272, 23)
        Me.txtRegName.TabIndex = 5
        Me.txtRegName.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegName.WatermarkText = "Ihr Name (nicht erforderlich)..."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(24, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 15)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Firma:"
        '
        'txtRegCompany
        '
        Me.txtRegCompany.Border.Class = "TextBoxBorder"
        Me.txtRegCompany.Location = New System.Drawing.Point(100, 65)
        Me.txtRegCompany.Name = "txtRegCompany"
        Me.txtRegCompany.Size = New System.Drawing.Size(272, 23)
        Me.txtRegCompany.TabIndex = 6
        Me.txtRegCompany.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegCompany.WatermarkText = "Ihr Firmenname (nicht erforderlich)..."
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(24, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 15)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Name:"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Location = New System.Drawing.Point(144, 307)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ShortcutsEnabled = False
        Me.RichTextBox1.Size = New System.Drawing.Size(392, 93)
        Me.RichTextBox1.TabIndex = 35
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'Panel_Liz_Netzwerk
        '
        Me.Panel_Liz_Netzwerk.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Liz_Netzwerk.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Panel_Liz_Netzwerk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Liz_Netzwerk.Location = New System.Drawing.Point(148, 178)
        Me.Panel_Liz_Netzwerk.Name = "Panel_Liz_Netzwerk"
        Me.Panel_Liz_Netzwerk.Size = New System.Drawing.Size(372, 23)
        Me.Panel_Liz_Netzwerk.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Liz_Netzwerk.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Liz_Netzwerk.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Liz_Netzwerk.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Liz_Netzwerk.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Liz_Netzwerk.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Liz_Netzwerk.Style.GradientAngle = 90
        Me.Panel_Liz_Netzwerk.TabIndex = 39
        Me.Panel_Liz_Netzwerk.Text = "PanelEx2"
        Me.Panel_Liz_Netzwerk.Visible = False
        '
        'Panel_Liz_Edition
        '
        Me.Panel_Liz_Edition.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Liz_Edition.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Panel_Liz_Edition.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Liz_Edition.Location = New System.Drawing.Point(148, 155)
        Me.Panel_Liz_Edition.Name = "Panel_Liz_Edition"
        Me.Panel_Liz_Edition.Size = New System.Drawing.Size(372, 23)
        Me.Panel_Liz_Edition.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Liz_Edition.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Liz_Edition.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Liz_Edition.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Liz_Edition.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Liz_Edition.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Liz_Edition.Style.GradientAngle = 90
        Me.Panel_Liz_Edition.TabIndex = 38
        Me.Panel_Liz_Edition.Text = "PanelEx1"
        Me.Panel_Liz_Edition.Visible = False
        '
        'PanelFull
        '
        Me.PanelFull.BackgroundImage = My.Resources.Resources.Wizard_Standard_560x448
        Me.PanelFull.Controls.Add(Me.ButtonX8)
        Me.PanelFull.Controls.Add(Me.TxtLizBox5)
        Me.PanelFull.Controls.Add(Me.TxtLizBox4)
        Me.PanelFull.Controls.Add(Me.TxtLizBox3)
        Me.PanelFull.Controls.Add(Me.TxtLizBox2)
        Me.PanelFull.Controls.Add(Me.TxtLizBox1)
        Me.PanelFull.Controls.Add(Me.Label10)
        Me.PanelFull.Controls.Add(Me.btn_Abbrechen)
        Me.PanelFull.Controls.Add(Me.Panel_Liz_Netzwerk)
        Me.PanelFull.Controls.Add(Me.cmd_OKLiz)
        Me.PanelFull.Controls.Add(Me.Label11)
        Me.PanelFull.Controls.Add(Me.Panel_Liz_Edition)
        Me.PanelFull.Controls.Add(Me.Label12)
        Me.PanelFull.Controls.Add(Me.RichTextBox1)
        Me.PanelFull.Controls.Add(Me.Label13)
        Me.PanelFull.Controls.Add(Me.Panel_Benutzerinfo)
        Me.PanelFull.Controls.Add(Me.Label14)
        Me.PanelFull.Controls.Add(Me.Label19)
        Me.PanelFull.Controls.Add(Me.Label15)
        Me.PanelFull.Controls.Add(Me.PictureBox1)
        Me.PanelFull.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFull.Location = New System.Drawing.Point(0, 0)
        Me.PanelFull.Name = "PanelFull"
        Me.PanelFull.Size = New System.Drawing.Size(556, 512)
        Me.PanelFull.TabIndex = 40
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.AntiAlias = True
        Me.ButtonX8.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.ButtonX8.FocusCuesEnabled = False
        Me.ButtonX8.Image = My.Resources.Resources.Hilfe_24
        Me.ButtonX8.Location = New System.Drawing.Point(260, 404)
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Size = New System.Drawing.Size(32, 28)
        Me.ButtonX8.TabIndex = 40
        '
        'frmLizenzAendern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btn_Abbrechen
        Me.ClientSize = New System.Drawing.Size(546, 442)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelFull)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLizenzAendern"
        Me.Text = "Lizenz ändern"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Benutzerinfo.ResumeLayout(False)
        Me.Panel_Benutzerinfo.PerformLayout()
        Me.PanelFull.ResumeLayout(False)
        Me.PanelFull.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmd_OKLiz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel_Benutzerinfo As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel_Liz_Netzwerk As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel_Liz_Edition As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelFull As System.Windows.Forms.Panel
    Friend WithEvents TxtLizBox1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtLizBox2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtLizBox3 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtLizBox4 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TxtLizBox5 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtRegName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtRegCompany As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
End Class
