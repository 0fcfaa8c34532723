<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_About
    Inherits DevComponents.DotNetBar.Office2007Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel_ProgVersion As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel_Liz_Netzwerk As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Panel_Liz_Edition As DevComponents.DotNetBar.PanelEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_Close As DevComponents.DotNetBar.ButtonX

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_About))
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.Label3 = New DevComponents.DotNetBar.LabelX
        Me.Panel_ProgVersion = New DevComponents.DotNetBar.PanelEx
        Me.Panel_Liz_Netzwerk = New DevComponents.DotNetBar.PanelEx
        Me.Panel_Liz_Edition = New DevComponents.DotNetBar.PanelEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.btn_Close = New DevComponents.DotNetBar.ButtonX
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = Global.RenleLor.My.Resources.Resources.MainIcon_48
        Me.ReflectionImage1.Location = New System.Drawing.Point(20, 20)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(68, 100)
        Me.ReflectionImage1.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = Global.RenleLor.My.Resources.Resources.GB_Logo_130x43
        Me.PictureBox3.Location = New System.Drawing.Point(330, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(130, 43)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 28
        Me.PictureBox3.TabStop = False
        '
        'LabelX1
        '
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(104, 24)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(204, 40)
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TabIndex = 29
        Me.LabelX1.Text = "EvlaTro v3"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(128, 68)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(180, 20)
        Me.LabelX2.TabIndex = 30
        Me.LabelX2.Text = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(168, 195)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(356, 157)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Label3"
        Me.Label3.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'Panel_ProgVersion
        '
        Me.Panel_ProgVersion.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_ProgVersion.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Panel_ProgVersion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_ProgVersion.Location = New System.Drawing.Point(168, 96)
        Me.Panel_ProgVersion.Name = "Panel_ProgVersion"
        Me.Panel_ProgVersion.Size = New System.Drawing.Size(292, 28)
        Me.Panel_ProgVersion.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_ProgVersion.Style.BackColor1.Color = System.Drawing.Color.Gold
        Me.Panel_ProgVersion.Style.BackColor2.Color = System.Drawing.Color.Orange
        Me.Panel_ProgVersion.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_ProgVersion.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_ProgVersion.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_ProgVersion.Style.GradientAngle = 90
        Me.Panel_ProgVersion.TabIndex = 47
        Me.Panel_ProgVersion.Text = "PanelEx2"
        '
        'Panel_Liz_Netzwerk
        '
        Me.Panel_Liz_Netzwerk.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Liz_Netzwerk.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Panel_Liz_Netzwerk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Liz_Netzwerk.Location = New System.Drawing.Point(168, 165)
        Me.Panel_Liz_Netzwerk.Name = "Panel_Liz_Netzwerk"
        Me.Panel_Liz_Netzwerk.Size = New System.Drawing.Size(292, 23)
        Me.Panel_Liz_Netzwerk.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Liz_Netzwerk.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Liz_Netzwerk.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Liz_Netzwerk.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Liz_Netzwerk.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Liz_Netzwerk.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Liz_Netzwerk.Style.GradientAngle = 90
        Me.Panel_Liz_Netzwerk.TabIndex = 46
        Me.Panel_Liz_Netzwerk.Text = "PanelEx2"
        '
        'Panel_Liz_Edition
        '
        Me.Panel_Liz_Edition.CanvasColor = System.Drawing.SystemColors.Control
        Me.Panel_Liz_Edition.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Panel_Liz_Edition.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Liz_Edition.Location = New System.Drawing.Point(168, 133)
        Me.Panel_Liz_Edition.Name = "Panel_Liz_Edition"
        Me.Panel_Liz_Edition.Size = New System.Drawing.Size(292, 23)
        Me.Panel_Liz_Edition.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.Panel_Liz_Edition.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.Panel_Liz_Edition.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.Panel_Liz_Edition.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.Panel_Liz_Edition.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.Panel_Liz_Edition.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.Panel_Liz_Edition.Style.GradientAngle = 90
        Me.Panel_Liz_Edition.TabIndex = 45
        Me.Panel_Liz_Edition.Text = "PanelEx1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(168, 360)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 17)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Support..."
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.DetectUrls = False
        Me.RichTextBox1.Location = New System.Drawing.Point(4, 388)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ShortcutsEnabled = False
        Me.RichTextBox1.Size = New System.Drawing.Size(524, 223)
        Me.RichTextBox1.TabIndex = 50
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'btn_Close
        '
        Me.btn_Close.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Close.AntiAlias = True
        Me.btn_Close.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Close.FocusCuesEnabled = False
        Me.btn_Close.Location = New System.Drawing.Point(364, 624)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(124, 36)
        Me.btn_Close.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Close.TabIndex = 51
        Me.btn_Close.Text = "&Schließen"
        '
        'frm_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btn_Close
        Me.ClientSize = New System.Drawing.Size(531, 674)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel_ProgVersion)
        Me.Controls.Add(Me.Panel_Liz_Netzwerk)
        Me.Controls.Add(Me.Panel_Liz_Edition)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.ReflectionImage1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_About"
        Me.Text = "Über EvlaTro v3"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
