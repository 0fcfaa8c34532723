<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Backup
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Backup))
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.txt_Dateiname = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.btn_BrowseFile = New DevComponents.DotNetBar.ButtonX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX
        Me.btn_Start = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.ProgressBarX2 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.btn_SicherungAbbrechen = New DevComponents.DotNetBar.ButtonX
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage2 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.tmr_Sicherung = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReflectionImage1
        '
        '
        '
        '
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.Datensicherung_32
        Me.ReflectionImage1.Location = New System.Drawing.Point(4, 4)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(44, 60)
        Me.ReflectionImage1.TabIndex = 0
        '
        'txt_Dateiname
        '
        Me.txt_Dateiname.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.txt_Dateiname.Border.Class = "TextBoxBorder"
        Me.txt_Dateiname.Enabled = False
        Me.txt_Dateiname.Location = New System.Drawing.Point(12, 180)
        Me.txt_Dateiname.Name = "txt_Dateiname"
        Me.txt_Dateiname.ReadOnly = True
        Me.txt_Dateiname.Size = New System.Drawing.Size(548, 23)
        Me.txt_Dateiname.TabIndex = 1
        Me.txt_Dateiname.WatermarkFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Dateiname.WatermarkText = "Ordner und Dateiname der Sicherungsdatei"
        '
        'btn_BrowseFile
        '
        Me.btn_BrowseFile.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_BrowseFile.AntiAlias = True
        Me.btn_BrowseFile.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_BrowseFile.Enabled = False
        Me.btn_BrowseFile.FocusCuesEnabled = False
        Me.btn_BrowseFile.Image = My.Resources.Resources.Open_Folder_24
        Me.btn_BrowseFile.Location = New System.Drawing.Point(428, 208)
        Me.btn_BrowseFile.Name = "btn_BrowseFile"
        Me.btn_BrowseFile.Size = New System.Drawing.Size(132, 32)
        Me.btn_BrowseFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_BrowseFile.TabIndex = 2
        Me.btn_BrowseFile.Text = "Durchsuchen..."
        '
        'tmr_Load
        '
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Abbrechen.Enabled = False
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(316, 300)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(100, 32)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Abbrechen.TabIndex = 3
        Me.btn_Abbrechen.Text = "Abbrechen"
        '
        'btn_Start
        '
        Me.btn_Start.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Start.AntiAlias = True
        Me.btn_Start.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Start.Enabled = False
        Me.btn_Start.FocusCuesEnabled = False
        Me.btn_Start.Location = New System.Drawing.Point(424, 300)
        Me.btn_Start.Name = "btn_Start"
        Me.btn_Start.Size = New System.Drawing.Size(136, 32)
        Me.btn_Start.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Start.TabIndex = 4
        Me.btn_Start.Text = "<b>Sicherung starten</b>"
        '
        'LabelX1
        '
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(84, 248)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(468, 20)
        Me.LabelX1.TabIndex = 5
        Me.LabelX1.Text = "Geschätzte Größe der Datensicherungsdatei: <b>wird berechnet...</b>"
        '
        'LabelX2
        '
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(64, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(492, 24)
        Me.LabelX2.TabIndex = 6
        Me.LabelX2.Text = "Datensicherung"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btn_Hilfe)
        Me.Panel1.Controls.Add(Me.LabelX3)
        Me.Panel1.Controls.Add(Me.ReflectionImage1)
        Me.Panel1.Controls.Add(Me.LabelX2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(598, 92)
        Me.Panel1.TabIndex = 7
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Hilfe.AntiAlias = True
        Me.btn_Hilfe.BackColor = System.Drawing.Color.Transparent
        Me.btn_Hilfe.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_Hilfe.FocusCuesEnabled = False
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Location = New System.Drawing.Point(560, 4)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(32, 32)
        Me.btn_Hilfe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Hilfe.TabIndex = 9
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(76, 32)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(488, 48)
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = "Führen Sie regelmäßig eine Datensicherung durch, damit Ihre Daten auch dann nicht" & _
            " verloren gehen, wenn Sie z.B. einen Festplattenschaden haben oder auf einen and" & _
            "eren Rechner umziehen..."
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX3.WordWrap = True
        '
        'LabelX4
        '
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(12, 108)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(548, 36)
        Me.LabelX4.TabIndex = 8
        Me.LabelX4.Text = "Klicken Sie auf [Durchsuchen], wenn Sie den Speicherort der Sicherungsdatei oder " & _
            "den Dateinamen ändern möchten."
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX4.WordWrap = True
        '
        'LabelX5
        '
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(12, 148)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(548, 28)
        Me.LabelX5.TabIndex = 9
        Me.LabelX5.Text = "Klicken Sie anschließend auf [Sicherung starten] um die Datensicherungsdatei zu e" & _
            "rstellen."
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX5.WordWrap = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelX9)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.LabelX5)
        Me.Panel2.Controls.Add(Me.txt_Dateiname)
        Me.Panel2.Controls.Add(Me.LabelX4)
        Me.Panel2.Controls.Add(Me.btn_BrowseFile)
        Me.Panel2.Controls.Add(Me.btn_Abbrechen)
        Me.Panel2.Controls.Add(Me.LabelX1)
        Me.Panel2.Controls.Add(Me.btn_Start)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(598, 360)
        Me.Panel2.TabIndex = 10
        '
        'LabelX9
        '
        Me.LabelX9.ForeColor = System.Drawing.Color.Black
        Me.LabelX9.Location = New System.Drawing.Point(84, 272)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(468, 20)
        Me.LabelX9.TabIndex = 10
        Me.LabelX9.Text = "Geschätzte Dauer der Datensicherung: <b>wird berechnet...</b>"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LabelX10)
        Me.Panel3.Controls.Add(Me.LabelX8)
        Me.Panel3.Controls.Add(Me.ProgressBarX2)
        Me.Panel3.Controls.Add(Me.btn_SicherungAbbrechen)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Location = New System.Drawing.Point(100, 456)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(456, 188)
        Me.Panel3.TabIndex = 11
        '
        'LabelX10
        '
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(44, 76)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(370, 24)
        Me.LabelX10.TabIndex = 13
        '
        'LabelX8
        '
        Me.LabelX8.ForeColor = System.Drawing.Color.Gray
        Me.LabelX8.Location = New System.Drawing.Point(324, 140)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.PaddingRight = 4
        Me.LabelX8.Size = New System.Drawing.Size(88, 24)
        Me.LabelX8.TabIndex = 12
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ProgressBarX2
        '
        Me.ProgressBarX2.BackColor = System.Drawing.Color.WhiteSmoke
        '
        '
        '
        Me.ProgressBarX2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBarX2.BackgroundStyle.BorderBottomWidth = 1
        Me.ProgressBarX2.BackgroundStyle.BorderColor = System.Drawing.Color.Gainsboro
        Me.ProgressBarX2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBarX2.BackgroundStyle.BorderLeftWidth = 1
        Me.ProgressBarX2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBarX2.BackgroundStyle.BorderRightWidth = 1
        Me.ProgressBarX2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ProgressBarX2.BackgroundStyle.BorderTopWidth = 1
        Me.ProgressBarX2.BackgroundStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBarX2.ChunkColor = System.Drawing.Color.DarkOrange
        Me.ProgressBarX2.ChunkColor2 = System.Drawing.Color.Orange
        Me.ProgressBarX2.ChunkGradientAngle = 270
        Me.ProgressBarX2.FocusCuesEnabled = False
        Me.ProgressBarX2.Location = New System.Drawing.Point(34, 104)
        Me.ProgressBarX2.Name = "ProgressBarX2"
        Me.ProgressBarX2.Size = New System.Drawing.Size(388, 24)
        Me.ProgressBarX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBarX2.TabIndex = 11
        Me.ProgressBarX2.Value = 50
        '
        'btn_SicherungAbbrechen
        '
        Me.btn_SicherungAbbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SicherungAbbrechen.AntiAlias = True
        Me.btn_SicherungAbbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SicherungAbbrechen.FocusCuesEnabled = False
        Me.btn_SicherungAbbrechen.Location = New System.Drawing.Point(152, 136)
        Me.btn_SicherungAbbrechen.Name = "btn_SicherungAbbrechen"
        Me.btn_SicherungAbbrechen.Size = New System.Drawing.Size(152, 32)
        Me.btn_SicherungAbbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SicherungAbbrechen.TabIndex = 10
        Me.btn_SicherungAbbrechen.Text = "Sicherung abbrechen"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.LabelX6)
        Me.Panel4.Controls.Add(Me.ReflectionImage2)
        Me.Panel4.Controls.Add(Me.LabelX7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(456, 68)
        Me.Panel4.TabIndex = 8
        '
        'LabelX6
        '
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(76, 32)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(280, 24)
        Me.LabelX6.TabIndex = 7
        Me.LabelX6.Text = "Ihre Datenbank wird jetzt in eine Datei gesichert..."
        Me.LabelX6.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX6.WordWrap = True
        '
        'ReflectionImage2
        '
        '
        '
        '
        Me.ReflectionImage2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage2.Image = My.Resources.Resources.Datensicherung_32
        Me.ReflectionImage2.Location = New System.Drawing.Point(4, 4)
        Me.ReflectionImage2.Name = "ReflectionImage2"
        Me.ReflectionImage2.Size = New System.Drawing.Size(44, 60)
        Me.ReflectionImage2.TabIndex = 0
        '
        'LabelX7
        '
        Me.LabelX7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX7.ForeColor = System.Drawing.Color.Black
        Me.LabelX7.Location = New System.Drawing.Point(64, 8)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(284, 24)
        Me.LabelX7.TabIndex = 6
        Me.LabelX7.Text = "Datensicherung gestartet..."
        '
        'tmr_Sicherung
        '
        '
        'frm_Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(598, 674)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Backup"
        Me.Text = "Datensicherung"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents txt_Dateiname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_BrowseFile As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Start As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btn_SicherungAbbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ReflectionImage2 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tmr_Sicherung As System.Windows.Forms.Timer
    Friend WithEvents ProgressBarX2 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonX
End Class
