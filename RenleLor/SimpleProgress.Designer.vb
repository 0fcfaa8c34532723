<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimpleProgress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SimpleProgress))
        Me.GB_Runder_Progresswait1 = New CircleProgresswait.GB_Runder_Progresswait()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_Abbrechen = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressBar1 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'GB_Runder_Progresswait1
        '
        Me.GB_Runder_Progresswait1.BackColor = System.Drawing.Color.Transparent
        Me.GB_Runder_Progresswait1.BackgroundImage = CType(resources.GetObject("GB_Runder_Progresswait1.BackgroundImage"), System.Drawing.Image)
        Me.GB_Runder_Progresswait1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GB_Runder_Progresswait1.ChangeIntervallms = 150
        Me.GB_Runder_Progresswait1.HintergrundFarbe = System.Drawing.Color.Transparent
        Me.GB_Runder_Progresswait1.isRunning = False
        Me.GB_Runder_Progresswait1.Location = New System.Drawing.Point(12, 14)
        Me.GB_Runder_Progresswait1.MaximumSize = New System.Drawing.Size(37, 37)
        Me.GB_Runder_Progresswait1.MinimumSize = New System.Drawing.Size(37, 37)
        Me.GB_Runder_Progresswait1.Name = "GB_Runder_Progresswait1"
        Me.GB_Runder_Progresswait1.PictureIndex = 0
        Me.GB_Runder_Progresswait1.Size = New System.Drawing.Size(37, 37)
        Me.GB_Runder_Progresswait1.StoppShowEmty = True
        Me.GB_Runder_Progresswait1.StoppShowFull = True
        Me.GB_Runder_Progresswait1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 37)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Der Vorgang wird ausgeführt, haben Sie einen Moment Geduld..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Abbrechen
        '
        Me.btn_Abbrechen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Abbrechen.AntiAlias = True
        Me.btn_Abbrechen.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Abbrechen.Enabled = False
        Me.btn_Abbrechen.Location = New System.Drawing.Point(220, 69)
        Me.btn_Abbrechen.Name = "btn_Abbrechen"
        Me.btn_Abbrechen.Size = New System.Drawing.Size(100, 28)
        Me.btn_Abbrechen.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_Abbrechen.TabIndex = 2
        Me.btn_Abbrechen.Text = "&Abbrechen"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.FocusCuesEnabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 74)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(196, 18)
        Me.ProgressBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ProgressBar1.TabIndex = 3
        Me.ProgressBar1.Text = "ProgressBarX1"
        Me.ProgressBar1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'SimpleProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(351, 104)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_Abbrechen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GB_Runder_Progresswait1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SimpleProgress"
        Me.Text = "in Arbeit..."
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Runder_Progresswait1 As CircleProgresswait.GB_Runder_Progresswait
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Abbrechen As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressBar1 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
