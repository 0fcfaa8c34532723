Partial Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'TextBox_Preview
        '
        Me.TextBox_Preview.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_Preview.Location = New System.Drawing.Point(4, 4)
        Me.TextBox_Preview.Multiline = True
        Me.TextBox_Preview.Name = "TextBox_Preview"
        Me.TextBox_Preview.ReadOnly = True
        Me.TextBox_Preview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Preview.Size = New System.Drawing.Size(508, 180)
        Me.TextBox_Preview.TabIndex = 0
        '
        'TabItem_Txt
        '
        Me.TabItem_Txt.AttachedControl = Me.TabControlPanel3
        Me.TabItem_Txt.Name = "TabItem_Txt"
        Me.TabItem_Txt.Text = "Txt"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.PictureBox_Preview)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 25)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabControlPanel2.Size = New System.Drawing.Size(516, 188)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.TabItem_pic
        '
        'PictureBox_Preview
        '
        Me.PictureBox_Preview.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.PictureBox_Preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Preview.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox_Preview.Name = "PictureBox_Preview"
        Me.PictureBox_Preview.Size = New System.Drawing.Size(508, 180)
        Me.PictureBox_Preview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Preview.TabIndex = 0
        Me.PictureBox_Preview.TabStop = False
        '
        'TabItem_pic
        '
        Me.TabItem_pic.AttachedControl = Me.TabControlPanel2
        Me.TabItem_pic.Name = "TabItem_pic"
        Me.TabItem_pic.Text = "Pic"
        '
        'lbl_InfoKeineVorschau
        '
        Me.lbl_InfoKeineVorschau.BackColor = System.Drawing.SystemColors.Info
        '
        '
        '
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderColor = System.Drawing.SystemColors.ButtonShadow
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_InfoKeineVorschau.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_InfoKeineVorschau.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbl_InfoKeineVorschau.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_InfoKeineVorschau.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lbl_InfoKeineVorschau.Image = My.Resources.Resources.Info_16
        Me.lbl_InfoKeineVorschau.Location = New System.Drawing.Point(0, 24)
        Me.lbl_InfoKeineVorschau.Name = "lbl_InfoKeineVorschau"
        Me.lbl_InfoKeineVorschau.PaddingLeft = 8
        Me.lbl_InfoKeineVorschau.PaddingRight = 8
        Me.lbl_InfoKeineVorschau.Size = New System.Drawing.Size(516, 28)
        Me.lbl_InfoKeineVorschau.TabIndex = 2
        Me.lbl_InfoKeineVorschau.Text = "Keine Datei-Vorschau verfügbar"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.PanelEx3.Controls.Add(Me.btn_VorschauSchliessen)
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx3.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(516, 24)
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.Style.MarginLeft = 4
        Me.PanelEx3.TabIndex = 1
        Me.PanelEx3.Text = "Vorschau"
        '
        'btn_VorschauSchliessen
        '
        Me.btn_VorschauSchliessen.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_VorschauSchliessen.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btn_VorschauSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_VorschauSchliessen.FocusCuesEnabled = False
        Me.btn_VorschauSchliessen.Image = My.Resources.Resources.Schliessen_16
        Me.btn_VorschauSchliessen.Location = New System.Drawing.Point(496, 0)
        Me.btn_VorschauSchliessen.Name = "btn_VorschauSchliessen"
        Me.btn_VorschauSchliessen.Size = New System.Drawing.Size(20, 24)
        Me.btn_VorschauSchliessen.TabIndex = 0
        '
        'ImageList16
        '
        Me.ImageList16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList16.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList16.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList32
        '
        Me.ImageList32.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList32.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList32.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmr_ShowExtractCache
        '
        Me.tmr_ShowExtractCache.Interval = 333
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Black
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(26, Byte), Integer)))
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1175, 891)
        Me.Controls.Add(Me.Panel_Vorschau)
        Me.Controls.Add(Me.ExpandableSplitter_DateienVorschau)
        Me.Controls.Add(Me.Panel_DateienOrdner)
        Me.Controls.Add(Me.ExpandableSplitter2)
        Me.Controls.Add(Me.Panel_Datentraeger)
        Me.Controls.Add(Me.ContextMenuBar1)
        Me.Controls.Add(Me.ExpandableSplitter1)
        Me.Controls.Add(Me.NavigationPane1)
        Me.Controls.Add(Me.RibbonControlMain)
        Me.Controls.Add(Me.Bar1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "EvlaTro v3"
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RibbonControlMain.ResumeLayout(False)
        Me.RibbonControlMain.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel3.ResumeLayout(False)
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel2.ResumeLayout(False)
        Me.Panel_FilterBearbeiten.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.NavigationPanePanel3.ResumeLayout(False)
        Me.Panel_Suchergebnis.ResumeLayout(False)
        CType(Me.Tree_Suchergebnis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandablePanel_Suchoptionen.ResumeLayout(False)
        Me.Panel_SuchenSpalten.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.pic_Progress_Suche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanePanel1.ResumeLayout(False)
        CType(Me.Tree_Kategorien, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tree_Datentraeger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tree_Datentraeger.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        Me.Panel_Datentraeger.ResumeLayout(False)
        CType(Me.Bar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_DateienOrdner.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel_Mehrfachmarkierung.ResumeLayout(False)
        Me.Panel_ArchivInfo.ResumeLayout(False)
        CType(Me.Grid_Dateiliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_AudioTracks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Table_AudioInfo.ResumeLayout(False)
        Me.Table_DRInfo.ResumeLayout(False)
        Me.Panel_Vorschau.ResumeLayout(False)
        CType(Me.TabControl_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Preview.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        CType(Me.Grid_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel4.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
