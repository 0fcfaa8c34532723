' The code sets up rich tooltips for several buttons, fills two category dropdowns from an OleDb
' table, and tears the archiving form down when it closes. Tooltips reuse a control's own image
' only when it is small, otherwise a generic info icon. The category loader builds both dropdown
' lists in the same order, so one selected index fits both, and restores the last-used category.
' Closing saves the window geometry and settings, deletes cached cover images and queued cleanup
' folders, sets several global flags, removes the form's entry from the main window's open-forms
' menu and disposes the form.
IMports System.Data
IMports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports DevComponents
Imports DevComponents.DotNetBar.Controls
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
IMports System.IO
Imports DevComponents.AdvTree
Imports LongPath.Trimmer
Imports System.Windows.Forms

Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Every call passes False, so a button's own image appears in its tooltip only if it is
    ''' narrower than 50 pixels.
    ''' </summary>
    Private Sub CreateSupertooltipps()
        CreateSuperTooltipp(btn_RefreshDriveList, LangTxt(958), False)
        CreateSuperTooltipp(btn_NetzwerkPfad, LangTxt(959), False)
        CreateSuperTooltipp(btn_Einstellungen, LangTxt(960), False)
        CreateSuperTooltipp(btn_Hilfe, LangTxt(961), False)
        CreateSuperTooltipp(btn_verkleinern, LangTxt(962), False)
    End Sub

    ''' <summary>
    ''' c is typed Object, so image and AlternateShortCutText are resolved late at run time. When
    ''' AuchGrosseBilder is False, the Try absorbs controls without an image member, and a 32 px
    ''' icon is kept while a 64 px one is replaced by Info_24. When True, any non-null image is used
    ''' as is.
    ''' </summary>
    Private Sub CreateSuperTooltipp(ByVal c As Object, ByVal Text As String, Optional AuchGrosseBilder As Boolean = False)
        Dim Supper As New DevComponents.DotNetBar.SuperTooltipInfo
        With Supper
            If AuchGrosseBilder = False Then
                Try
                    If Not c.image Is Nothing Then
                        If c.image.size.width < 50 Then
                            .BodyImage = c.image
                        Else
                            .BodyImage = My.Resources.Info_24
                        End If
                    Else
                        .BodyImage = My.Resources.Info_24
                    End If
                Catch ex As Exception
                    .BodyImage = My.Resources.Info_24
                End Try
            Else
                If Not c.image Is Nothing Then
                    .BodyImage = c.image
                Else
                    .BodyImage = My.Resources.Info_24
                End If
            End If
            .BodyText = Text
            .Color = CUsettings.ToolTipps.Color
            Dim shortcut As String = ""
            ' A control with no AlternateShortCutText member throws here; the empty Catch leaves
            ' shortcut empty, so the footer stays blank.
            Try
                shortcut = c.AlternateShortCutText
            Catch ex As Exception
            End Try
            If shortcut <> "" Then
                .FooterText = "[" & WP.LocalizeShortcutText(shortcut) & "]"
            Else
                .FooterText = ""
            End If
            .HeaderText = ""
            .HeaderVisible = False
        End With
        SuperTooltip1.SetSuperTooltip(c, Supper)
    End Sub
#Region "Nach Kategorie stöbern"

#End Region


#Region "Softwareproduktion"


    ''' <summary>
    ''' The connection is closed and the UI locked before the slow file work, and DoEvents lets the
    ''' cleanup tab repaint first.
    ''' </summary>
    Private Sub frm_Archivieren_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try : mConn.Close() : Catch ex As Exception : End Try
        TabControl1.SelectedTab = Tab_CleanUp
        Panel_OKAbbrechen.Enabled = False
        ItemPanel1.Enabled = False
        btn_RefreshDriveList.Enabled = False
        Me.ControlBox = False
        GBexi.Dispose()
        My.Application.DoEvents()
        Try
            GBFF.MakeDir(CacheOrdner & "AudioCDs\")
            ' Only top-level .jpg files in the AudioCDs cache folder are removed; creating the
            ' folder first gives GetFiles a directory to scan.
            Dim imgsDB() As String = IO.Directory.GetFiles(CacheOrdner & "AudioCDs\", "*.jpg", IO.SearchOption.TopDirectoryOnly)
            For Each img As String In imgsDB
                Try
                    IO.File.Delete(img)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        ' Bounds are saved only in the Normal state, so closing while maximized or minimized keeps
        ' the last restorable size; the settings are then written once.
        If Me.WindowState = FormWindowState.Normal Then
            CUsettings.Archivieren.Bounds = Me.Bounds
        End If
        CUsettings.Archivieren.Maximized = CBool(Me.WindowState = FormWindowState.Maximized)

        WP.Save_CU_Settings("")
        If CleanUpDir.Count > 0 Then
            ' The whole cleanup pass runs three times (dumU 0 to 2), so a folder that fails to
            ' delete on one pass gets two further attempts.
            For dumU As Integer = 0 To 2
                For i As Integer = 0 To CleanUpDir.Count - 1
                    If Directory.Exists(CleanUpDir.Item(i)) = True Then
                        Try
                            ' Every file's attributes are reset to Normal first so that read-only
                            ' files do not stop the recursive delete; errors on single files are
                            ' ignored.
                            Dim Files() As String = Directory.GetFiles(CleanUpDir.Item(i), "*.*", SearchOption.AllDirectories)
                            For f As Integer = 0 To UBound(Files)
                                Try
                                    SetAttr(Files(f), FileAttribute.Normal)
                                Catch ex As Exception
                                End Try
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    Try
                        IO.Directory.Delete(CleanUpDir.Item(i), True)
                    Catch ex As Exception

                    End Try
                    ' Each folder is also passed to GBFF.DeleteDir, whether or not the recursive
                    ' delete above succeeded.
                    GBFF.DeleteDir(CleanUpDir.Item(i), False)
                Next
            Next
        End If
        RamMinimize()
        Jetzt_16erIconsExtrahieren = True
        JetztZaehlen = True
        WP.RenewImageListKeys()
        JetztSysIconsPreload = True
        JetztDBInfoErstellen = True

        TempBereinigen()
        tempKeinFreeUp = False
        If DebugInfo Then
            ' With DebugInfo on, every *_Info.log file in the top level of DebugFolder is deleted.
            Dim logfiles() As String = IO.Directory.GetFiles(DebugFolder, "*_Info.log", IO.SearchOption.TopDirectoryOnly)
            If logfiles IsNot Nothing AndAlso logfiles.Length > 0 Then
                For y As Integer = 0 To UBound(logfiles)
                    Try
                        IO.File.Delete(logfiles(y))
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If

        ' The open-forms menu entry is matched by its Tag equal to this form's Name; if none
        ' matches, btn stays Nothing and the Remove call is still made inside a Try.
        Dim btn As DevComponents.DotNetBar.ButtonItem = Nothing
        For Each cbtn As DevComponents.DotNetBar.ButtonItem In frmMain.btn_OpenForms.SubItems
            If cbtn.Tag = Me.Name Then
                btn = cbtn
                Exit For
            End If
        Next

        Try
            frmMain.btn_OpenForms.SubItems.Remove(btn)
        Catch ex As Exception

        End Try
        ' The flag is cleared before the form disposes itself, which ends the close sequence.
        ArchivierenFensterGeoeffnet = False
        Me.Dispose()

    End Sub
#End Region

#Region "Dropdowngeschichten"
    ''' <summary>
    ''' Each valid category row yields two separate ComboItem objects, one per combo box. Both lists
    ''' come out as no-category, the categories sorted by name, a separator and then the
    ''' new-category entry. Because that order is the same in both, one index fits both boxes.
    ''' </summary>
    Private Sub DropDownKateLaden()
        Dim mCon As New OleDbConnection(oConnConStr)
        Dim mCmd As New OleDbCommand
        mCmd.Connection = mCon

        Dim mDR As OleDbDataReader = Nothing
        mCmd.CommandText = "SELECT KategorieID, Bezeichnung FROM Kategorien ORDER BY Bezeichnung ASC"
        mCon.Open()
        mDR = mCmd.ExecuteReader
        With cbo_AudioCD_Kategorie
            .BeginUpdate()
            .Items.Clear()
            .ItemHeight = 18
        End With
        With cbo_Kategorie
            .BeginUpdate()
            .Items.Clear()
            .ItemHeight = 18
            Dim ohneKate As New DevComponents.Editors.ComboItem
            With ohneKate
                .Tag = ""
                .Text = LangTxt(965)
                .Image = My.Resources.ohne_Kategorie_16
            End With
            Dim ohneKateacd As New DevComponents.Editors.ComboItem
            With ohneKateacd
                .Tag = ""
                .Text = LangTxt(965)
                .Image = My.Resources.ohne_Kategorie_16
            End With
            cbo_AudioCD_Kategorie.Items.Add(ohneKateacd)
            .Items.Add(ohneKate)
            ' A row is skipped in both lists when its ID or its name is empty after
            ' Restore_Sonderzeichen, so the lists stay aligned.
            While mDR.Read
                Dim tmpKateID As String = Restore_Sonderzeichen(mDR(mDR.GetOrdinal("KategorieID")).ToString)
                Dim tmpKateBez As String = Restore_Sonderzeichen(mDR(mDR.GetOrdinal("Bezeichnung")).ToString)
                If Not tmpKateID = "" And Not tmpKateBez = "" Then
                    Dim Kate As New DevComponents.Editors.ComboItem
                    With Kate
                        .Tag = tmpKateID
                        .Text = tmpKateBez
                        .Image = My.Resources.Kategorie_16
                    End With
                    Dim Katea As New DevComponents.Editors.ComboItem
                    With Katea
                        .Tag = tmpKateID
                        .Text = tmpKateBez
                        .Image = My.Resources.Kategorie_16
                    End With
                    cbo_AudioCD_Kategorie.Items.Add(Katea)
                    .Items.Add(Kate)
                End If
            End While
            Dim neueKate3 As New DevComponents.Editors.ComboItem
            With neueKate3
                ' The tag NIX marks the dashed separator and NEU the create-category entry,
                ' setting them apart from real IDs and from the empty tag of the no-category item.
                .Tag = "NIX"
                .Text = "――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――"
                .Image = My.Resources.Blank_16
            End With
            .Items.Add(neueKate3)

            Dim neueKate As New DevComponents.Editors.ComboItem
            With neueKate
                .Tag = "NEU"
                .Text = LangTxt(966)
                .Image = My.Resources.Kategorie_Neu_16
            End With
            .Items.Add(neueKate)

            Dim neueKate2 As New DevComponents.Editors.ComboItem
            With neueKate2
                .Tag = "NIX"
                .Text = "――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――――"
                .Image = My.Resources.Blank_16
            End With
            cbo_AudioCD_Kategorie.Items.Add(neueKate2)

            Dim neueKate4 As New DevComponents.Editors.ComboItem
            With neueKate4
                .Tag = "NEU"
                .Text = LangTxt(966)
                .Image = My.Resources.Kategorie_Neu_16
            End With
            cbo_AudioCD_Kategorie.Items.Add(neueKate4)

            ' SelST defaults to 0, the no-category item, which an empty LastKateID also matches.
            ' For example, if the saved ID belongs to the third category by name, SelST becomes 3,
            ' since index 0 holds no-category.
            Dim SelST As Integer = 0
            For i As Integer = 0 To cbo_Kategorie.Items.Count - 1
                If CType(cbo_Kategorie.Items(i), DevComponents.Editors.ComboItem).Tag = CUsettings.Archivieren.LastKateID Then
                    SelST = i : Exit For
                End If
            Next
            Try
                cbo_Kategorie.SelectedIndex = SelST
            Catch ex As Exception
            End Try
            Try
                cbo_AudioCD_Kategorie.SelectedIndex = SelST
            Catch ex As Exception
            End Try

            ' currKateIndex records the index actually selected, which is 0 by default.
            currKateIndex = cbo_Kategorie.SelectedIndex


            .EndUpdate()
        End With
        cbo_AudioCD_Kategorie.EndUpdate()

        mDR.Close()
        mCon.Close()
        mCon.Dispose()

    End Sub
#End Region
    ''' <summary>
    ''' Setting DialogResult to Cancel before Close lets the caller see the cancellation, while
    ''' Close still runs the FormClosing cleanup.
    ''' </summary>
    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
