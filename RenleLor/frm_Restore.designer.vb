<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Restore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Restore))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Restore = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txt_Dateiname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btn_BrowseFile = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.ProgressBarX2 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel1.Size = New System.Drawing.Size(595, 68)
        Me.Panel1.TabIndex = 8
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Hilfe.AntiAlias = True
        Me.btn_Hilfe.BackColor = System.Drawing.Color.Transparent
        Me.btn_Hilfe.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Hilfe.FocusCuesEnabled = False
        Me.btn_Hilfe.Image = My.Resources.Resources.Hilfe_24
        Me.btn_Hilfe.Location = New System.Drawing.Point(556, 4)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(32, 32)
        Me.btn_Hilfe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Hilfe.TabIndex = 8
        '
        'LabelX3
        '
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(76, 32)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(488, 24)
        Me.LabelX3.TabIndex = 7
        Me.LabelX3.Text = "Hier können Sie eine zuvor erstellte Datensicherung wiederherstellen."
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX3.WordWrap = True
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.Resources.DatenWiederherstellung_32
        Me.ReflectionImage1.Location = New System.Drawing.Point(4, 4)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(44, 60)
        Me.ReflectionImage1.TabIndex = 0
        '
        'LabelX2
        '
        Me.LabelX2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(64, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(508, 24)
        Me.LabelX2.TabIndex = 6
        Me.LabelX2.Text = "Datenwiederherstellung"
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Abbrechen.FocusCuesEnabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(308, 308)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(112, 36)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Abbrechen.TabIndex = 9
        Me.btn_Abbrechen.Text = "&Abbrechen"
        '
        'btn_Restore
        '
        Me.btn_Restore.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Restore.AntiAlias = True
        Me.btn_Restore.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Restore.Enabled = False
        Me.btn_Restore.FocusCuesEnabled = False
        Me.btn_Restore.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Restore.Location = New System.Drawing.Point(432, 308)
        Me.btn_Restore.Name = "btn_Restore"
        Me.btn_Restore.Size = New System.Drawing.Size(132, 36)
        Me.btn_Restore.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Restore.TabIndex = 10
        Me.btn_Restore.Text = "&Wiederherstellen"
        '
        'LabelX1
        '
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(32, 76)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(536, 36)
        Me.LabelX1.TabIndex = 11
        Me.LabelX1.Text = "Wählen Sie mit [Durchsuchen] die Datensicherungsdatei aus, die Sie wiederherstell" & _
    "en möchten. EvlaTro wird nach erfolgreicher Datenwiederherstellung unmittelba" & _
    "r <b>neu gestartet.</b>"
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'txt_Dateiname
        '
        Me.txt_Dateiname.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Dateiname.Border.Class = "TextBoxBorder"
        Me.txt_Dateiname.Location = New System.Drawing.Point(28, 124)
        Me.txt_Dateiname.Name = "txt_Dateiname"
        Me.txt_Dateiname.ReadOnly = True
        Me.txt_Dateiname.Size = New System.Drawing.Size(548, 23)
        Me.txt_Dateiname.TabIndex = 12
        '
        'btn_BrowseFile
        '
        Me.btn_BrowseFile.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_BrowseFile.AntiAlias = True
        Me.btn_BrowseFile.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_BrowseFile.FocusCuesEnabled = False
        Me.btn_BrowseFile.Image = My.Resources.Resources.Open_Folder_24
        Me.btn_BrowseFile.Location = New System.Drawing.Point(444, 152)
        Me.btn_BrowseFile.Name = "btn_BrowseFile"
        Me.btn_BrowseFile.Size = New System.Drawing.Size(132, 32)
        Me.btn_BrowseFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_BrowseFile.TabIndex = 13
        Me.btn_BrowseFile.Text = "Durchsuchen..."
        '
        'LabelX10
        '
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Location = New System.Drawing.Point(50, 216)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(508, 24)
        Me.LabelX10.TabIndex = 15
        Me.LabelX10.Visible = False
        '
        'ProgressBarX2
        '
        Me.ProgressBarX2.BackColor = System.Drawing.Color.WhiteSmoke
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
        Me.ProgressBarX2.Location = New System.Drawing.Point(40, 244)
        Me.ProgressBarX2.Name = "ProgressBarX2"
        Me.ProgressBarX2.Size = New System.Drawing.Size(526, 24)
        Me.ProgressBarX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBarX2.TabIndex = 14
        Me.ProgressBarX2.Value = 50
        Me.ProgressBarX2.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frm_Restore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(595, 382)
        Me.Controls.Add(Me.LabelX10)
        Me.Controls.Add(Me.ProgressBarX2)
        Me.Controls.Add(Me.txt_Dateiname)
        Me.Controls.Add(Me.btn_BrowseFile)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.btn_Restore)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Restore"
        Me.Text = "Datenwiederherstellung"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Restore As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_Dateiname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_BrowseFile As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ProgressBarX2 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonX
End Class
