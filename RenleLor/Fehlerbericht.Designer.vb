<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fehlerbericht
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Fehlerbericht))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmd_NotSend = New DevComponents.DotNetBar.ButtonX
        Me.cmd_Send = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Kommentar = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Email = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txt_Name = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn_Updatecheck = New DevComponents.DotNetBar.ButtonX
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(691, 67)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(59, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(623, 30)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(638, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Critical_32
        Me.PictureBox1.Location = New System.Drawing.Point(8, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(10, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(674, 90)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "..."
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Location = New System.Drawing.Point(11, 170)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Text1.Size = New System.Drawing.Size(481, 217)
        Me.Text1.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(691, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Image = My.Resources.Resources.Datenschutz_16
        Me.ToolStripStatusLabel1.IsLink = True
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(151, 19)
        Me.ToolStripStatusLabel1.Text = "Datenschutz-Richtlinie..."
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(121, 19)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Visible = False
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(300, 18)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(498, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 134)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "..."
        '
        'cmd_NotSend
        '
        Me.cmd_NotSend.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmd_NotSend.AntiAlias = True
        Me.cmd_NotSend.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmd_NotSend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_NotSend.FocusCuesEnabled = False
        Me.cmd_NotSend.Location = New System.Drawing.Point(498, 535)
        Me.cmd_NotSend.Name = "cmd_NotSend"
        Me.cmd_NotSend.Size = New System.Drawing.Size(186, 29)
        Me.cmd_NotSend.TabIndex = 7
        Me.cmd_NotSend.Text = "Fehlerbericht nicht senden"
        '
        'cmd_Send
        '
        Me.cmd_Send.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmd_Send.AntiAlias = True
        Me.cmd_Send.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmd_Send.Enabled = False
        Me.cmd_Send.FocusCuesEnabled = False
        Me.cmd_Send.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Send.Location = New System.Drawing.Point(498, 572)
        Me.cmd_Send.Name = "cmd_Send"
        Me.cmd_Send.Size = New System.Drawing.Size(186, 55)
        Me.cmd_Send.TabIndex = 8
        Me.cmd_Send.Text = "Fehlerbericht senden"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.Label6)
        Me.GroupPanel1.Controls.Add(Me.txt_Kommentar)
        Me.GroupPanel1.Controls.Add(Me.txt_Email)
        Me.GroupPanel1.Controls.Add(Me.txt_Name)
        Me.GroupPanel1.Controls.Add(Me.Label5)
        Me.GroupPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupPanel1.Location = New System.Drawing.Point(12, 392)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(480, 235)
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.TabIndex = 9
        Me.GroupPanel1.Text = "Nicht erforderlich..."
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(4, 74)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.PaddingLeft = 3
        Me.LabelX3.Size = New System.Drawing.Size(468, 37)
        Me.LabelX3.TabIndex = 5
        Me.LabelX3.Text = "Dies ist <b>KEINE</b> Support-Email. Es kann nicht garantiert werden das Sie eine " & _
            "Antwort erhalten."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(4, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(468, 18)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Nur wenn Sie Ihre Email Adresse angeben, kann Ihnen der Support antworten!"
        '
        'txt_Kommentar
        '
        Me.txt_Kommentar.Border.Class = "TextBoxBorder"
        Me.txt_Kommentar.Location = New System.Drawing.Point(4, 171)
        Me.txt_Kommentar.Multiline = True
        Me.txt_Kommentar.Name = "txt_Kommentar"
        Me.txt_Kommentar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Kommentar.Size = New System.Drawing.Size(468, 37)
        Me.txt_Kommentar.TabIndex = 3
        Me.txt_Kommentar.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Kommentar.WatermarkText = "Kommentar hier"
        '
        'txt_Email
        '
        Me.txt_Email.Border.Class = "TextBoxBorder"
        Me.txt_Email.Location = New System.Drawing.Point(4, 143)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(468, 23)
        Me.txt_Email.TabIndex = 2
        Me.txt_Email.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Email.WatermarkText = "Ihre Email Adresse hier"
        '
        'txt_Name
        '
        Me.txt_Name.Border.Class = "TextBoxBorder"
        Me.txt_Name.Location = New System.Drawing.Point(4, 115)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(468, 23)
        Me.txt_Name.TabIndex = 1
        Me.txt_Name.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Name.WatermarkText = "Ihr Name hier"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(4, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(468, 51)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Sie können diesem Fehlerbericht Ihren Namen, einen Kommentar und Ihre Email Adress" & _
            "e hinzufügen. Wenn Sie diese Angaben zu Ihrer Person machen, kann Ihnen der Supp" & _
            "ort ggf. sofort weiterhelfen."
        '
        'btn_Updatecheck
        '
        Me.btn_Updatecheck.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Updatecheck.AntiAlias = True
        Me.btn_Updatecheck.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Updatecheck.FocusCuesEnabled = False
        Me.btn_Updatecheck.Image = My.Resources.Resources.UpdateService_48
        Me.btn_Updatecheck.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Updatecheck.Location = New System.Drawing.Point(498, 406)
        Me.btn_Updatecheck.Name = "btn_Updatecheck"
        Me.btn_Updatecheck.Size = New System.Drawing.Size(186, 120)
        Me.btn_Updatecheck.TabIndex = 10
        Me.btn_Updatecheck.Text = "<b>Updates suchen...<br/>Scan for updates...</b>"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Location = New System.Drawing.Point(800, 175)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(480, 235)
        Me.Panel2.TabIndex = 12
        Me.Panel2.Visible = False
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Gold
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(0, 42)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.PaddingBottom = 4
        Me.LabelX2.PaddingLeft = 8
        Me.LabelX2.PaddingRight = 8
        Me.LabelX2.PaddingTop = 8
        Me.LabelX2.Size = New System.Drawing.Size(478, 191)
        Me.LabelX2.TabIndex = 1
        Me.LabelX2.Text = "LabelX2"
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX2.WordWrap = True
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Orange
        Me.LabelX1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderBottomWidth = 1
        Me.LabelX1.BackgroundStyle.BorderColor = System.Drawing.Color.Black
        Me.LabelX1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingBottom = 4
        Me.LabelX1.PaddingLeft = 8
        Me.LabelX1.PaddingRight = 8
        Me.LabelX1.PaddingTop = 4
        Me.LabelX1.Size = New System.Drawing.Size(478, 42)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Sie können diesen Fehlerbericht nicht senden!"
        '
        'Fehlerbericht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.cmd_NotSend
        Me.ClientSize = New System.Drawing.Size(691, 661)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btn_Updatecheck)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.cmd_Send)
        Me.Controls.Add(Me.cmd_NotSend)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Fehlerbericht"
        Me.Text = "Fehlerbericht"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmd_NotSend As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmd_Send As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Kommentar As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_Email As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txt_Name As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_Updatecheck As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
