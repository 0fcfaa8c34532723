<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Import_DSC2
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Import_DSC2))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Hilfe = New DevComponents.DotNetBar.ButtonX
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage
        Me.txt_DSC2Ordner = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX
        Me.btn_Schliessen = New DevComponents.DotNetBar.ButtonX
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.txt_DSC2Backup = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.chk_BackupImport = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.chk_DBImport = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ProgressBar2 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.Grid_Kategorien = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_Index = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_DiskList = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_Dummy = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_Dummy2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Grid_XLS2XLSX = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TextControl1 = New TXTextControl.TextControl
        Me.Panel_unsichtbar = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.Grid_Kategorien, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Index, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_DiskList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Dummy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Dummy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_XLS2XLSX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_unsichtbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btn_Hilfe)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Controls.Add(Me.ReflectionImage1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(700, 97)
        Me.Panel1.TabIndex = 0
        '
        'btn_Hilfe
        '
        Me.btn_Hilfe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Hilfe.AntiAlias = True
        Me.btn_Hilfe.BackColor = System.Drawing.Color.Transparent
        Me.btn_Hilfe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Hilfe.FocusCuesEnabled = False
        Me.btn_Hilfe.Image = My.Resources.Hilfe_24
        Me.btn_Hilfe.Location = New System.Drawing.Point(660, 8)
        Me.btn_Hilfe.Name = "btn_Hilfe"
        Me.btn_Hilfe.Size = New System.Drawing.Size(32, 32)
        Me.btn_Hilfe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Hilfe.TabIndex = 7
        '
        'LabelX1
        '
        Me.LabelX1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(93, 9)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(431, 27)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "EvlaTro 2.0 Datenbank importieren..."
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Image = My.Resources.DSC2ico_48
        Me.ReflectionImage1.Location = New System.Drawing.Point(8, 8)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(70, 83)
        Me.ReflectionImage1.TabIndex = 0
        '
        'txt_DSC2Ordner
        '
        Me.txt_DSC2Ordner.BackColor = System.Drawing.SystemColors.Window
        Me.txt_DSC2Ordner.Border.Class = "TextBoxBorder"
        Me.txt_DSC2Ordner.ButtonCustom.Image = My.Resources.Open_Folder_16
        Me.txt_DSC2Ordner.ButtonCustom.Text = "Durchsuchen..."
        Me.txt_DSC2Ordner.ButtonCustom.Visible = True
        Me.txt_DSC2Ordner.Location = New System.Drawing.Point(80, 56)
        Me.txt_DSC2Ordner.Name = "txt_DSC2Ordner"
        Me.txt_DSC2Ordner.ReadOnly = True
        Me.txt_DSC2Ordner.Size = New System.Drawing.Size(560, 23)
        Me.txt_DSC2Ordner.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_OK.Enabled = False
        Me.btn_OK.FocusCuesEnabled = False
        Me.btn_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(532, 384)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(112, 32)
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "&OK"
        '
        'btn_Schliessen
        '
        Me.btn_Schliessen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Schliessen.AntiAlias = True
        Me.btn_Schliessen.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_Schliessen.FocusCuesEnabled = False
        Me.btn_Schliessen.Location = New System.Drawing.Point(384, 384)
        Me.btn_Schliessen.Name = "btn_Schliessen"
        Me.btn_Schliessen.Size = New System.Drawing.Size(112, 32)
        Me.btn_Schliessen.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Schliessen.TabIndex = 9
        Me.btn_Schliessen.Text = "&Schließen"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LabelX3)
        Me.Panel2.Controls.Add(Me.txt_DSC2Backup)
        Me.Panel2.Controls.Add(Me.LabelX2)
        Me.Panel2.Controls.Add(Me.chk_BackupImport)
        Me.Panel2.Controls.Add(Me.chk_DBImport)
        Me.Panel2.Controls.Add(Me.txt_DSC2Ordner)
        Me.Panel2.Location = New System.Drawing.Point(24, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(656, 176)
        Me.Panel2.TabIndex = 10
        '
        'LabelX3
        '
        Me.LabelX3.Enabled = False
        Me.LabelX3.Location = New System.Drawing.Point(24, 112)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(252, 23)
        Me.LabelX3.TabIndex = 4
        Me.LabelX3.Text = "EvlaTro 2.0 <b>Datensicherungs-Datei</b>:"
        '
        'txt_DSC2Backup
        '
        Me.txt_DSC2Backup.BackColor = System.Drawing.SystemColors.Window
        Me.txt_DSC2Backup.Border.Class = "TextBoxBorder"
        Me.txt_DSC2Backup.ButtonCustom.Image = My.Resources.Open_Folder_16
        Me.txt_DSC2Backup.ButtonCustom.Text = "Durchsuchen..."
        Me.txt_DSC2Backup.ButtonCustom.Visible = True
        Me.txt_DSC2Backup.Enabled = False
        Me.txt_DSC2Backup.Location = New System.Drawing.Point(80, 140)
        Me.txt_DSC2Backup.Name = "txt_DSC2Backup"
        Me.txt_DSC2Backup.ReadOnly = True
        Me.txt_DSC2Backup.Size = New System.Drawing.Size(560, 23)
        Me.txt_DSC2Backup.TabIndex = 3
        '
        'LabelX2
        '
        Me.LabelX2.Location = New System.Drawing.Point(24, 28)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(264, 23)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "EvlaTro 2.0 <b>Datenbank-Ordner</b>:"
        '
        'chk_BackupImport
        '
        Me.chk_BackupImport.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_BackupImport.FocusCuesEnabled = False
        Me.chk_BackupImport.Location = New System.Drawing.Point(4, 88)
        Me.chk_BackupImport.Name = "chk_BackupImport"
        Me.chk_BackupImport.Size = New System.Drawing.Size(376, 20)
        Me.chk_BackupImport.TabIndex = 1
        Me.chk_BackupImport.Text = "Aus einer EvlaTro 2.0 Datensicherung importieren."
        '
        'chk_DBImport
        '
        Me.chk_DBImport.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_DBImport.Checked = True
        Me.chk_DBImport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_DBImport.CheckValue = "Y"
        Me.chk_DBImport.FocusCuesEnabled = False
        Me.chk_DBImport.Location = New System.Drawing.Point(4, 4)
        Me.chk_DBImport.Name = "chk_DBImport"
        Me.chk_DBImport.Size = New System.Drawing.Size(376, 20)
        Me.chk_DBImport.TabIndex = 0
        Me.chk_DBImport.Text = "Aus einer bestehenden EvlaTro 2.0 Datenbank importieren."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ProgressBar2)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Controls.Add(Me.LabelX4)
        Me.Panel3.Location = New System.Drawing.Point(24, 280)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(656, 92)
        Me.Panel3.TabIndex = 11
        Me.Panel3.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.FocusCuesEnabled = False
        Me.ProgressBar2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBar2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProgressBar2.Location = New System.Drawing.Point(16, 60)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(628, 24)
        Me.ProgressBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar2.TabIndex = 2
        Me.ProgressBar2.Text = "Weitere Informationen folgen..."
        Me.ProgressBar2.TextVisible = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.FocusCuesEnabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 28)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(628, 28)
        Me.ProgressBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBar1.TabIndex = 1
        Me.ProgressBar1.Text = "Weitere Informationen folgen..."
        Me.ProgressBar1.TextVisible = True
        '
        'LabelX4
        '
        Me.LabelX4.Location = New System.Drawing.Point(24, 4)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(608, 20)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = "LabelX4"
        '
        'Grid_Kategorien
        '
        Me.Grid_Kategorien.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_Kategorien.Location = New System.Drawing.Point(256, 68)
        Me.Grid_Kategorien.Name = "Grid_Kategorien"
        Me.Grid_Kategorien.Rows.DefaultSize = 20
        Me.Grid_Kategorien.Size = New System.Drawing.Size(120, 60)
        Me.Grid_Kategorien.StyleInfo = resources.GetString("Grid_Kategorien.StyleInfo")
        Me.Grid_Kategorien.TabIndex = 12
        Me.Grid_Kategorien.Visible = False
        '
        'Grid_Index
        '
        Me.Grid_Index.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_Index.Location = New System.Drawing.Point(132, 4)
        Me.Grid_Index.Name = "Grid_Index"
        Me.Grid_Index.Rows.DefaultSize = 20
        Me.Grid_Index.Size = New System.Drawing.Size(120, 60)
        Me.Grid_Index.StyleInfo = resources.GetString("Grid_Index.StyleInfo")
        Me.Grid_Index.TabIndex = 13
        Me.Grid_Index.Visible = False
        '
        'Grid_DiskList
        '
        Me.Grid_DiskList.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_DiskList.Location = New System.Drawing.Point(4, 4)
        Me.Grid_DiskList.Name = "Grid_DiskList"
        Me.Grid_DiskList.Rows.DefaultSize = 20
        Me.Grid_DiskList.Size = New System.Drawing.Size(120, 60)
        Me.Grid_DiskList.StyleInfo = resources.GetString("Grid_DiskList.StyleInfo")
        Me.Grid_DiskList.TabIndex = 14
        Me.Grid_DiskList.Visible = False
        '
        'Grid_Dummy
        '
        Me.Grid_Dummy.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_Dummy.Location = New System.Drawing.Point(132, 68)
        Me.Grid_Dummy.Name = "Grid_Dummy"
        Me.Grid_Dummy.Rows.DefaultSize = 20
        Me.Grid_Dummy.Size = New System.Drawing.Size(120, 60)
        Me.Grid_Dummy.StyleInfo = resources.GetString("Grid_Dummy.StyleInfo")
        Me.Grid_Dummy.TabIndex = 15
        Me.Grid_Dummy.Visible = False
        '
        'Grid_Dummy2
        '
        Me.Grid_Dummy2.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_Dummy2.Location = New System.Drawing.Point(4, 68)
        Me.Grid_Dummy2.Name = "Grid_Dummy2"
        Me.Grid_Dummy2.Rows.DefaultSize = 20
        Me.Grid_Dummy2.Size = New System.Drawing.Size(120, 60)
        Me.Grid_Dummy2.StyleInfo = resources.GetString("Grid_Dummy2.StyleInfo")
        Me.Grid_Dummy2.TabIndex = 16
        Me.Grid_Dummy2.Visible = False
        '
        'Grid_XLS2XLSX
        '
        Me.Grid_XLS2XLSX.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.Grid_XLS2XLSX.Location = New System.Drawing.Point(256, 4)
        Me.Grid_XLS2XLSX.Name = "Grid_XLS2XLSX"
        Me.Grid_XLS2XLSX.Rows.DefaultSize = 20
        Me.Grid_XLS2XLSX.Size = New System.Drawing.Size(120, 60)
        Me.Grid_XLS2XLSX.StyleInfo = resources.GetString("Grid_XLS2XLSX.StyleInfo")
        Me.Grid_XLS2XLSX.TabIndex = 17
        Me.Grid_XLS2XLSX.Visible = False
        '
        'TextControl1
        '
        Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl1.Location = New System.Drawing.Point(940, 256)
        Me.TextControl1.Name = "TextControl1"
        Me.TextControl1.Size = New System.Drawing.Size(600, 600)
        Me.TextControl1.TabIndex = 18
        Me.TextControl1.Text = "TextControl1"
        '
        'Panel_unsichtbar
        '
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_DiskList)
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_Index)
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_Kategorien)
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_Dummy)
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_Dummy2)
        Me.Panel_unsichtbar.Controls.Add(Me.Grid_XLS2XLSX)
        Me.Panel_unsichtbar.Location = New System.Drawing.Point(736, 676)
        Me.Panel_unsichtbar.Name = "Panel_unsichtbar"
        Me.Panel_unsichtbar.Size = New System.Drawing.Size(444, 156)
        Me.Panel_unsichtbar.TabIndex = 20
        Me.Panel_unsichtbar.Visible = False
        '
        'frm_Import_DSC2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(700, 432)
        Me.Controls.Add(Me.Panel_unsichtbar)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Schliessen)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextControl1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Import_DSC2"
        Me.Text = "Import EvlaTro 2.0"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.Grid_Kategorien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Index, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_DiskList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Dummy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Dummy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_XLS2XLSX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_unsichtbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txt_DSC2Ordner As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Schliessen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chk_BackupImport As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chk_DBImport As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txt_DSC2Backup As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Grid_Kategorien As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Grid_Index As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Grid_DiskList As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Grid_Dummy As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Grid_Dummy2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Grid_XLS2XLSX As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents ProgressBar2 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents Panel_unsichtbar As System.Windows.Forms.Panel
    Friend WithEvents btn_Hilfe As DevComponents.DotNetBar.ButtonX
End Class
