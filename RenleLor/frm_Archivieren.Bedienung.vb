' Handles the user-facing side of the archiving form: enabling toolbar buttons, choosing a drive
' icon, choosing or creating a category, cancelling file-type reading, switching between the full
' window and a small draggable panel, picking a network share, and loading control texts. For a
' custom drive icon, the combo handler calls CreateCustomIcons, which writes 16 and 32 pixel PNGs
' into SessionTemp; the handler then reads both files back. Both category combos share
' currKateIndex as their revert target and write the chosen ID to
' CUsettings.Archivieren.LastKateID. The three drag handlers place the form using m_offset and
' save each position to CUsettings.Archivieren.GadgetPos.
#Region "Imports"
Imports DevComponents.DotNetBar
Imports System.IO
#End Region

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form


    ''' <summary>
    ''' Settings and network path follow the refresh button's enabled state. The Lite check runs
    ''' after that copy so its False wins, which keeps the network path button disabled in that
    ''' edition even when refresh is enabled.
    ''' </summary>
    Private Sub btn_RefreshDriveList_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RefreshDriveList.EnabledChanged
        btn_Einstellungen.Enabled = btn_RefreshDriveList.Enabled
        btn_NetzwerkPfad.Enabled = btn_RefreshDriveList.Enabled
        If GB_Helper.ProductSetting.EditionTyp = GB_Helper.EdiTp.Lite Then
            btn_NetzwerkPfad.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' OptStartenMit is set before the modal settings dialog opens. Errors from disposing the
    ''' dialog are swallowed so they cannot stop the flag check that follows.
    ''' </summary>
    Private Sub btn_Einstellungen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Einstellungen.Click
        OptStartenMit = 1
        Dim jk As Form = New frm_Einstellungen
        jk.ShowDialog(Me)

        Try
            jk.Dispose()
        Catch ex As Exception
        End Try

        ' If the dialog set either flag, this form closes. Or evaluates both operands; either one
        ' being True is enough.
        If DelCurrentUserSettings Or RestartNormal Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Indices 0 to 32 map directly to built-in 16 pixel resources. Index 33 shows a preview image
    ''' or forwards to another index, 34 loads a user image, and 35 does nothing.
    ''' </summary>
    Private Sub cbo_DriveIcon_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_DriveIcon.SelectedIndexChanged
        Select Case cbo_DriveIcon.SelectedIndex
            Case 0
                lbl_DriveIcon.Image = My.Resources.DR_CDRom_16
            Case 1
                lbl_DriveIcon.Image = My.Resources.DR_AudioCD_16
            Case 2
                lbl_DriveIcon.Image = My.Resources.DR_Fixed_16
            Case 3
                lbl_DriveIcon.Image = My.Resources.DR_Fixed_C_16
            Case 4
                lbl_DriveIcon.Image = My.Resources.DR_Network_16
            Case 5
                lbl_DriveIcon.Image = My.Resources.DR_Removeable_16
            Case 6
                lbl_DriveIcon.Image = My.Resources.DR_Other_16
            Case 7
                lbl_DriveIcon.Image = My.Resources.Drive07_16
            Case 8
                lbl_DriveIcon.Image = My.Resources.Drive08_16
            Case 9
                lbl_DriveIcon.Image = My.Resources.Drive09_16
            Case 10
                lbl_DriveIcon.Image = My.Resources.Drive10_16
            Case 11
                lbl_DriveIcon.Image = My.Resources.Drive11_16
            Case 12
                lbl_DriveIcon.Image = My.Resources.Drive12_16
            Case 13
                lbl_DriveIcon.Image = My.Resources.Drive13_16
            Case 14
                lbl_DriveIcon.Image = My.Resources.Drive14_16
            Case 15
                lbl_DriveIcon.Image = My.Resources.Drive15_16
            Case 16
                lbl_DriveIcon.Image = My.Resources.Drive16_16
            Case 17
                lbl_DriveIcon.Image = My.Resources.Drive17_16
            Case 18
                lbl_DriveIcon.Image = My.Resources.Drive18_16
            Case 19
                lbl_DriveIcon.Image = My.Resources.Drive19_16
            Case 20
                lbl_DriveIcon.Image = My.Resources.Drive20_16
            Case 21
                lbl_DriveIcon.Image = My.Resources.Drive21_16
            Case 22
                lbl_DriveIcon.Image = My.Resources.Drive22_16
            Case 23
                lbl_DriveIcon.Image = My.Resources.Drive23_16
            Case 24
                lbl_DriveIcon.Image = My.Resources.Drive24_16
            Case 25
                lbl_DriveIcon.Image = My.Resources.Drive25_16
            Case 26
                lbl_DriveIcon.Image = My.Resources.Drive26_16
            Case 27
                lbl_DriveIcon.Image = My.Resources.Drive27_16
            Case 28
                lbl_DriveIcon.Image = My.Resources.Drive28_16
            Case 29
                lbl_DriveIcon.Image = My.Resources.Drive29_16
            Case 30
                lbl_DriveIcon.Image = My.Resources.Drive30_16
            Case 31
                lbl_DriveIcon.Image = My.Resources.Drive31_16
            Case 32
                lbl_DriveIcon.Image = My.Resources.Drive32_16
            Case 33
                ' A Tag of -1 means the preview image from PreviewFolder is shown. Any other Tag
                ' is used as a target index, and selecting it raises this event again for that
                ' index. For example, Tag "5" selects index 5 and shows the removable-drive image.
                ' Val of a non-numeric Tag gives 0, which selects index 0.
                If Val(CType(cbo_DriveIcon.SelectedItem, DevComponents.Editors.ComboItem).Tag) = -1 Then
                    Dim l_PictureBox As New PictureBox
                    l_PictureBox.Load(PreviewFolder & "Driveicon_16.png")
                    lbl_DriveIcon.Image = l_PictureBox.Image
                    l_PictureBox.Dispose()
                Else
                    cbo_DriveIcon.SelectedIndex = CInt(Val(CType(cbo_DriveIcon.SelectedItem, DevComponents.Editors.ComboItem).Tag))
                End If
            ' If the file dialog is cancelled, the combo reverts to STDDrvIndex and the handler
            ' exits. On OK, CreateCustomIcons runs only if the chosen file still exists.
            Case 34
                With OpenFileDialog2
                    .CheckFileExists = True
                    .FileName = ""
                    .Filter = "*.jpg, *.png und *.bmp|*.jpg;*.png;*.bmp"
                    .Multiselect = False
                    .Title = LangTxt(1016)
                    If .ShowDialog(Me) = DialogResult.OK Then
                        If File.Exists(.FileName) Then
                            CreateCustomIcons(.FileName)
                        End If
                    Else
                        cbo_DriveIcon.SelectedIndex = STDDrvIndex
                        Exit Sub
                    End If
                End With
                ' Both scaled files must exist. CreateCustomIcons deletes them first and writes
                ' nothing if the source image fails to load, so a bad file falls into the Else
                ' branch and reverts to STDDrvIndex. On success, the 32 pixel image becomes item
                ' 34's own image and the 16 pixel image goes on the label.
                If File.Exists(SessionTemp & "CustomIcon_16.png") And File.Exists(SessionTemp & "CustomIcon_32.png") Then
                    Dim l_cbo As DevComponents.Editors.ComboItem = cbo_DriveIcon.Items(34)
                    Dim l_PictureBox As New PictureBox
                    l_PictureBox.Load(SessionTemp & "CustomIcon_32.png")
                    l_cbo.Image = l_PictureBox.Image
                    l_PictureBox.Dispose()
                    Dim l_PictureBox2 As New PictureBox
                    l_PictureBox2.Load(SessionTemp & "CustomIcon_16.png")
                    lbl_DriveIcon.Image = l_PictureBox2.Image
                    l_PictureBox2.Dispose()
                Else
                    cbo_DriveIcon.SelectedIndex = STDDrvIndex
                End If
            Case 35
        End Select
    End Sub

    ''' <summary>
    ''' Scales Source to fit inside a 32 and a 16 pixel square, keeping the aspect ratio and
    ''' centring it, and saves both as PNG files in SessionTemp. The old outputs are deleted first
    ''' so a failed load leaves neither file behind.
    ''' </summary>
    Private Sub CreateCustomIcons(ByVal Source As String)

        Try
            File.Delete(SessionTemp & "CustomIcon_32.png")
        Catch ex As Exception
        End Try
        Try
            File.Delete(SessionTemp & "CustomIcon_16.png")
        Catch ex As Exception
        End Try

        Dim l_PictureBox As New PictureBox
        Dim loaded As Boolean = False
        Try
            l_PictureBox.Load(Source)
            loaded = True
        Catch ex As Exception
            loaded = False
        End Try

        If loaded Then
            Dim OrgWith As Integer = CInt(l_PictureBox.Image.PhysicalDimension.Width)
            Dim OrgHeigth As Integer = CInt(l_PictureBox.Image.PhysicalDimension.Height)
            Dim factor As Single = 0
            ' The longer side sets the factor, so the result always fits the square. For a 64x48
            ' source, factorW is 0.5 and is chosen, giving 32x24 at X 0, Y 4. The 16 pixel pass
            ' gives 16x12 at X 0, Y 2.
            Dim factorW As Single = CSng(32 / OrgWith)
            Dim factorH As Single = CSng(32 / OrgHeigth)
            factor = 1
            If OrgWith >= OrgHeigth Then factor = factorW Else factor = factorH
            Dim newWith As Integer = CInt(factor * OrgWith)
            Dim newHeigth As Integer = CInt(factor * OrgHeigth)
            ' CInt rounds half to even, so an odd margin such as (32 - 31) / 2 = 0.5 gives an
            ' offset of 0.
            Dim newX As Integer = CInt((32 - newWith) / 2)
            Dim newY As Integer = CInt((32 - newHeigth) / 2)

            ' Pixels outside the drawn rectangle keep the new bitmap's initial contents, which
            ' form the margin around non-square images.
            Dim destBM32 As New System.Drawing.Bitmap(32, 32)
            Dim destG32 As Graphics = Graphics.FromImage(destBM32)
            destG32.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            destG32.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            ' A drawing failure is swallowed, and the bitmap is still saved below. The PNG then
            ' holds the unpainted bitmap, so the existence check in the combo handler still
            ' passes.
            Try
                destG32.DrawImage(l_PictureBox.Image, newX, newY, newWith, newHeigth)
            Catch jj As Exception
            End Try
            destBM32.Save(SessionTemp & "CustomIcon_32.png", System.Drawing.Imaging.ImageFormat.Png)
            destG32.Dispose()
            destBM32.Dispose()

            ' Same fit-and-centre calculation as the 32 pixel pass, now against 16.
            factorW = CSng(16 / OrgWith)
            factorH = CSng(16 / OrgHeigth)
            factor = 1
            If OrgWith >= OrgHeigth Then factor = factorW Else factor = factorH
            newWith = CInt(factor * OrgWith)
            newHeigth = CInt(factor * OrgHeigth)
            newX = CInt((16 - newWith) / 2)
            newY = CInt((16 - newHeigth) / 2)

            Dim destBM16 As New System.Drawing.Bitmap(16, 16)
            Dim destG16 As Graphics = Graphics.FromImage(destBM16)
            destG16.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            destG16.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            Try
                destG16.DrawImage(l_PictureBox.Image, newX, newY, newWith, newHeigth)
            Catch jj As Exception
            End Try
            destBM16.Save(SessionTemp & "CustomIcon_16.png", System.Drawing.Imaging.ImageFormat.Png)
            destG16.Dispose()
            destBM16.Dispose()
        End If
        ' Runs whether or not loading succeeded, so the loader box is always released.
        l_PictureBox.Dispose()

    End Sub

    ''' <summary>
    ''' Tags "NIX" and "NEU" mark special entries, and any other Tag is a category ID. Both special
    ''' entries first snap the selection back to currKateIndex, which raises this event again
    ''' through the Case Else branch with the previous item. "NEU" then opens the new-category
    ''' dialog. On OK, the dialog's NeuKateID becomes LastKateID, and both this form's dropdown and
    ''' the main form's categories are reloaded. NeuKateID and NeuKateName are cleared before and
    ''' after so the dialog never sees, or leaves behind, a stale value.
    ''' </summary>
    Private Sub cbo_Kategorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Kategorie.SelectedIndexChanged
        Dim l_ID As String = CStr(CType(cbo_Kategorie.SelectedItem, DevComponents.Editors.ComboItem).Tag)
        Select Case l_ID
            Case "NIX"
                cbo_Kategorie.SelectedIndex = currKateIndex
            Case "NEU"
                cbo_Kategorie.SelectedIndex = currKateIndex
                NeuKateID = ""
                NeuKateName = ""
                Dim Kate_Editor As Form = New frm_NeueKategorie
                If Kate_Editor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CUsettings.Archivieren.LastKateID = NeuKateID
                    DropDownKateLaden()
                    frmMain.MainKateAnhaengen()
                End If

                Try
                    Kate_Editor.Dispose()
                Catch ex As Exception
                End Try
                NeuKateID = ""
                NeuKateName = ""
            Case Else
                ' Remembers the index as the revert target for later "NIX" or "NEU" picks and
                ' stores the ID as the last used category.
                currKateIndex = cbo_Kategorie.SelectedIndex
                CUsettings.Archivieren.LastKateID = l_ID
        End Select
    End Sub


    ''' <summary>
    ''' isRamMini guards against re-entry while a trim is running. Passing -1 for both sizes to
    ''' SetProcessWorkingSetSize asks Windows to trim the process working set. Errors are swallowed
    ''' and the flag is reset afterwards.
    ''' </summary>
    Private Sub RamMinimize()
        If isRamMini Then Exit Sub
        isRamMini = True
        Try
            Dim myProcess_ As Process = Process.GetCurrentProcess()
            SetProcessWorkingSetSize(myProcess_.Handle, -1, -1)
        Catch ex As Exception
        End Try
        isRamMini = False
    End Sub

    ''' <summary>
    ''' A double-click sets the audio cancel flag and swaps the status image to the cancel icon. The
    ''' other five status images below work the same way for their own file types. None of these
    ''' handlers clears its flag.
    ''' </summary>
    Private Sub img_Status_MusikDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_MusikDateien.DoubleClick
        Cancel_Audios = True
        img_Status_MusikDateien.Image = My.Resources.Abbrechen_16
    End Sub

    Private Sub img_Status_TextDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_TextDateien.DoubleClick
        Cancel_TextDateien = True
        img_Status_TextDateien.Image = My.Resources.Abbrechen_16
    End Sub

    Private Sub img_Status_BildDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_BildDateien.DoubleClick
        Cancel_Bilder = True
        img_Status_BildDateien.Image = My.Resources.Abbrechen_16
    End Sub

    Private Sub img_Status_ExcelDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_ExcelDateien.DoubleClick
        Cancel_Excel = True
        img_Status_ExcelDateien.Image = My.Resources.Abbrechen_16
    End Sub

    Private Sub img_Status_WordDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_WordDateien.DoubleClick
        Cancel_Word = True
        img_Status_WordDateien.Image = My.Resources.Abbrechen_16
    End Sub

    Private Sub img_Status_PDFDateien_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Status_PDFDateien.DoubleClick
        Cancel_PDF = True
        img_Status_PDFDateien.Image = My.Resources.Abbrechen_16
    End Sub

    ''' <summary>
    ''' Same logic as the main category combo, but it shares currKateIndex with it. An index chosen
    ''' in either combo becomes the revert target in both.
    ''' </summary>
    Private Sub cbo_AudioCD_Kategorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_AudioCD_Kategorie.SelectedIndexChanged
        Dim l_ID As String = CStr(CType(cbo_AudioCD_Kategorie.SelectedItem, DevComponents.Editors.ComboItem).Tag)
        Select Case l_ID
            Case "NIX"
                cbo_AudioCD_Kategorie.SelectedIndex = currKateIndex
            Case "NEU"
                cbo_AudioCD_Kategorie.SelectedIndex = currKateIndex
                NeuKateID = ""
                NeuKateName = ""
                Dim Kate_Editor As Form = New frm_NeueKategorie
                If Kate_Editor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CUsettings.Archivieren.LastKateID = NeuKateID
                    DropDownKateLaden()
                    frmMain.MainKateAnhaengen()
                End If

                Try
                    Kate_Editor.Dispose()
                Catch ex As Exception
                End Try
                NeuKateID = ""
                NeuKateName = ""
            Case Else
                currKateIndex = cbo_AudioCD_Kategorie.SelectedIndex
                CUsettings.Archivieren.LastKateID = l_ID
        End Select
    End Sub

    ''' <summary>
    ''' The first selection, which has no previous tab, is ignored. Switching to Tab_Nix hides
    ''' btn_verkleinern, and this handler never makes it visible again.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles TabControl1.SelectedTabChanging
        If e.OldTab Is Nothing Then Exit Sub
        If e.NewTab.Name = Tab_Nix.Name Then btn_verkleinern.Visible = False
    End Sub

    ''' <summary>
    ''' Leaves the mini panel mode. MaximumSize and MinimumSize are set before Bounds so the saved
    ''' full-size bounds in BZP are not clamped by the small-mode limits.
    ''' </summary>
    Private Sub RestoreFrmFromMini()
        FrmIsGadget = False
        With Me
            Panel_MiniSize.Visible = False
            Bar1.Visible = True
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            .MaximumSize = New Size(10000, 10000)
            .MinimumSize = MinSizeGross
            .Bounds = BZP
        End With

    End Sub

    Private Sub Panel_MiniSize_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_MiniSize.DoubleClick
        RestoreFrmFromMini()
    End Sub

    Private Sub btn_RostoreFrm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RostoreFrm.Click
        RestoreFrmFromMini()
    End Sub

    ''' <summary>
    ''' While the left button is held, the form moves to the mouse's screen position plus m_offset.
    ''' For example, the mouse at (500,300) with an offset of (-20,-10) puts the form at (480,290).
    ''' Each move is stored immediately as GadgetPos.
    ''' </summary>
    Private Sub Panel_MiniSize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_MiniSize.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_Pos = MousePosition
            m_Pos.Offset(m_offset.X, m_offset.Y)
            Me.Location = m_Pos
            CUsettings.Archivieren.GadgetPos = Me.Location
        End If
    End Sub

    ''' <summary>
    ''' Same drag behaviour as the mini panel, so the progress bar can also be used to drag the
    ''' small window.
    ''' </summary>
    Private Sub ProgressBar4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar4.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_Pos = MousePosition
            m_Pos.Offset(m_offset.X, m_offset.Y)
            Me.Location = m_Pos
            CUsettings.Archivieren.GadgetPos = Me.Location
        End If
    End Sub

    Private Sub lbl_GadgetInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_GadgetInfo.DoubleClick
        RestoreFrmFromMini()
    End Sub

    ''' <summary>
    ''' Same drag behaviour again, for the info label in the small window.
    ''' </summary>
    Private Sub lbl_GadgetInfo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_GadgetInfo.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_Pos = MousePosition
            m_Pos.Offset(m_offset.X, m_offset.Y)
            Me.Location = m_Pos
            CUsettings.Archivieren.GadgetPos = Me.Location
        End If
    End Sub


    Private Sub Tree_Directories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_Directories.Click
        If Tree_Directories.SelectedNodes.Count = 1 Then

        End If
    End Sub

    ''' <summary>
    ''' Holding Shift or Ctrl opens the dialog for entering a free network path. On OK,
    ''' ArchivierenFreiUNC is passed to Laufwerk_Click with a fresh ButtonItem as the sender.
    ''' Otherwise the folder browser is used to pick a share.
    ''' </summary>
    Private Sub btn_NetzwerkPfad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_NetzwerkPfad.Click
        If (My.Computer.Keyboard.ShiftKeyDown = True) Or (My.Computer.Keyboard.CtrlKeyDown = True) Then
            Dim l_frm As Form = New frm_FreiNetzlaufwerk
            If l_frm.ShowDialog(Me) = DialogResult.OK Then
                SelectedDriveButton = New ButtonItem
                Laufwerk_Click(SelectedDriveButton, Nothing, ArchivierenFreiUNC)
            End If

            Try
                l_frm.Dispose()
            Catch ex As Exception
            End Try
        Else
            With FolderBrowserDialog1
                .Description = LangTxt(1017)
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = "My Network Places"
                .ShowNewFolderButton = False

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim l_Unc As String = Replace(Replace(.SelectedPath, "/", "\\", 1, 1), "/", "\")
                    ' Only UNC paths are accepted; a Linux path /srv/share is the share \\srv\share. A
                    ' folder picked through a drive letter is rejected here.
                    If Not Strings.Left(l_Unc, 2) = "\\" Then
                        GBFunc.GBmsg(LangTxt(1018), LangTxt(1019), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
                        Exit Sub
                    End If

                    Dim parts() As String = Split(l_Unc, "\")
                    ' Splitting "\\srv\share" on backslashes gives "", "", "srv", "share", so
                    ' UBound is 3. A bare "\\srv" gives 2 and is rejected with the same message as
                    ' a non-UNC path.
                    If UBound(parts) >= 3 Then
                        ' Only the server and share are kept. Deeper folders picked in the browser
                        ' are dropped, so the example gives "\\srv\share\".
                        Dim l_Servername As String = "\\" & parts(2) & "\" & parts(3) & "\"
                        ' The share must be reachable before it is handed to Laufwerk_Click. A
                        ' fresh ButtonItem stands as the selected drive button, as in the
                        ' Shift/Ctrl branch.
                        If Directory.Exists(l_Servername) Then
                            SelectedDriveButton = New ButtonItem
                            Laufwerk_Click(SelectedDriveButton, Nothing, l_Servername)
                        Else
                            GBFunc.GBmsg(LangTxt(1020) & " <b>" & l_Servername & "</b> " & LangTxt(1021), LangTxt(1022), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
                        End If
                    Else
                        GBFunc.GBmsg(LangTxt(1018), LangTxt(1019), GB_Functions.MsgboxImage.Critical, GB_Functions.GBMSGButton.OkOnly, 1, False, False, "", False, "", 30, False)
                        Exit Sub
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs after every move, including the drag handlers above, so the window is kept within the
    ''' visible screen area.
    ''' </summary>
    Private Sub frm_Archivieren_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        WP.FormEnsureVisible(Me)
    End Sub

    Private Sub btn_Hilfe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Hilfe.Click
        WP.HilfeOeffnen("Archivieren")
    End Sub

    ''' <summary>
    ''' When the setting disables all tooltips, every tooltip is cancelled just before it is shown.
    ''' </summary>
    Private Sub SuperTooltip1_BeforeTooltipDisplay(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTooltipEventArgs) Handles SuperTooltip1.BeforeTooltipDisplay
        e.Cancel = CUsettings.ToolTipps.DisabledAll
    End Sub

    ''' <summary>
    ''' Assigns each control its text from the language table by fixed index. Both refresh buttons
    ''' share text 913. Adding a control here means adding a matching LangTxt entry.
    ''' </summary>
    Private Sub SetLangTexte()

        Text = LangTxt(910)
        LabelX24.Text = LangTxt(911)
        LabelX25.Text = LangTxt(912)
        btn_RefreshDriveList.Text = LangTxt(913)
        btn_RefreshDriveList2.Text = LangTxt(913)
        btn_NetzwerkPfad.Text = LangTxt(914)
        LabelX1.Text = LangTxt(915)
        btn_OK.Text = LangTxt(916)
        btn_Abbrechen.Text = LangTxt(917)
        lbl_MainInfo.Text = LangTxt(918)
        btn_EinlesenAbbrechen.Text = LangTxt(919)
        lbl_AbbruchInfo.Text = LangTxt(920)
        Panel_Uebernahme.TitleText = LangTxt(921)
        LabelX14.Text = LangTxt(922)
        lbl_DriveIcon.Text = LangTxt(923)
        LabelX15.Text = LangTxt(924)
        LabelX16.Text = LangTxt(925)
        LabelX17.Text = LangTxt(926)
        LabelX18.Text = LangTxt(927)
        txt_Bezeichnung.WatermarkText = LangTxt(928)
        txt_Aufbewahrungsort.WatermarkText = LangTxt(929)
        txt_Datentraegernotiz.WatermarkText = LangTxt(930)
        txt_DatentraegerNr.WatermarkText = LangTxt(963)
        btn_AudioCD_ResetInfos.Text = LangTxt(931)
        btn_AudioCD_ErneutInetLaden.Text = LangTxt(932)
        LabelX4.Text = LangTxt(933)
        LabelX5.Text = LangTxt(934)
        LabelX6.Text = LangTxt(935)
        LabelX7.Text = LangTxt(936)
        LabelX19.Text = LangTxt(937)
        LabelX20.Text = LangTxt(938)
        LabelX21.Text = LangTxt(939)
        LabelX8.Text = LangTxt(940)
        txt_AudioCD_Album.WatermarkText = LangTxt(941)
        txt_AudioCD_Artist.WatermarkText = LangTxt(942)
        txt_AudioCD_Year.WatermarkText = LangTxt(943)
        txt_AudioCD_Genre.WatermarkText = LangTxt(944)
        txt_AudioCD_Nummer.WatermarkText = LangTxt(945)
        txt_AudioCD_AufbewOrt.WatermarkText = LangTxt(946)
        txt_AudioCD_Notiz.WatermarkText = LangTxt(947)
        ProgressBar2.Text = LangTxt(948)
        LabelX2.Text = LangTxt(949)
        LabelX3.Text = LangTxt(950)
        LabelX9.Text = LangTxt(951)
        LabelX10.Text = LangTxt(952)
        LabelX11.Text = LangTxt(953)
        LabelX12.Text = LangTxt(954)
        LabelX13.Text = LangTxt(955)
        LabelX23.Text = LangTxt(956)
        LabelX22.Text = LangTxt(957)
        lbl_DateiInfos.Text = LangTxt(993)
        lbl_Symbole.Text = LangTxt(994)
    End Sub

    ''' <summary>
    ''' Values match cbo_DriveIcon indices with the same meaning: 0 CD-ROM, 1 audio CD, 2 fixed, 4
    ''' network, 5 removable and 6 other. Index 3 (fixed drive C) has no member, and Nichts = -1
    ''' stands for no type.
    ''' </summary>
    Private Enum DrType As Integer
        Nichts = -1
        CDRom = 0
        AudioCD = 1
        Fixed = 2
        Netzwerk = 4
        Removeable = 5
        Other = 6
    End Enum

End Class
