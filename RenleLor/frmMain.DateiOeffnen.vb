' Opens the file chosen in the disk tree and file grid, either straight from its recorded drive or
' by unpacking it into the session temp folder through one or more nested zip, rar or cab
' archives. When a file or outer archive is not found at its recorded place, a search dialog takes
' over; the two exchange the path, drive and result through shared WP_Module1 fields. The same
' form part also builds thumbnails for the open-forms popup, starts the backup, restore and import
' dialogs, toggles file-list columns and resets the selection and previews.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmMain
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Windows API/Globals"


#End Region

#Region "Functions/Subs"

    ''' <summary>
    ''' When either argument is empty, both are rebuilt from the selected tree node and grid row.
    ''' When both are passed, OrigLW stays empty, so every path tested below is just Ordner and
    ''' oDateiName joined together.
    ''' </summary>
    Public Sub Datei_Oeffnen_vorbereiten(Optional ByVal Ordner As String = "", Optional ByVal oDateiName As String = "")
        Dim OrigLW As String = ""
        If Ordner = "" Or oDateiName = "" Then
            ' The node name starts with the disk ID up to and including the first "}". For
            ' example, "{7}Music" gives SID "{7}" and Ordner "\Music", because the ID is replaced
            ' by a separator.
            Dim Pos As Integer = InStr(Tree_Datentraeger.SelectedNode.Name, "}")
            Dim SID As String = Strings.Left(Tree_Datentraeger.SelectedNode.Name, Pos)
            Ordner = Replace(Tree_Datentraeger.SelectedNode.Name, SID, "\")

            'Quell-Laufwerkbuchstaben ermitteln
            Dim OConn As New OleDbConnection(WP_Module1.oConnConStr)
            Dim OCmd As New OleDbCommand
            OCmd.Connection = OConn
            Dim oRead As OleDbDataReader = Nothing
            ' The disk ID looks up the drive letter the disk had when it was catalogued. Only the
            ' first row's value is read.
            OCmd.CommandText = "SELECT OrigDriveLetter FROM DiskList WHERE DiskID=?"
            OCmd.Parameters.AddWithValue("@DiskID", SID)
            OConn.Open()
            oRead = OCmd.ExecuteReader
            oRead.Read()
            OrigLW = oRead.GetString(0)
            oRead.Close()
            OConn.Close()
            OConn.Dispose()

            ' A stored value such as "d: " is cut at the colon, trimmed and upper-cased to "D".
            ' The length checks then turn it into "D:\". Longer values without a colon keep their
            ' case and only get a trailing "\".
            If OrigLW.Contains(":") Then
                Dim testDBLW() As String = Split(OrigLW, ":")
                OrigLW = UCase(Trim(testDBLW(0)))
            End If

            If Len(OrigLW) = 1 Then OrigLW = OrigLW & ":\"
            If Len(OrigLW) > 1 Then
                If Strings.Right(OrigLW, 1) <> "\" Then
                    OrigLW = OrigLW & "\"
                End If
            End If

            ' OrigLW already ends in "\", so a leading separator is dropped here to avoid a
            ' doubled one when the two are joined.
            If Strings.Left(Ordner, 1) = "\" Then Ordner = Strings.Right(Ordner, Len(Ordner) - 1)

            ' The file name comes from the NAME_0 column of the first selected row. Its column
            ' index is looked up by name, so the column may be moved.
            oDateiName = Grid_Dateiliste.GetData(Grid_Dateiliste.Selection.r1, getColNoFromName("NAME_0"))
        End If

        Dim LW_is_Archive As Boolean = False

        ' A segment ending in ".zip\", ".rar\" or ".cab\" (in any case) means the folder path runs
        ' through an archive, so the file has to be extracted before it can be opened.
        If LCase(Ordner).Contains(".zip\") Or LCase(Ordner).Contains(".rar\") Or LCase(Ordner).Contains(".cab\") Then
            LW_is_Archive = True
        End If


        If LW_is_Archive = False Then
            If File.Exists(OrigLW & Ordner & oDateiName) = True Then
                Datei_Oeffnen(OrigLW & Ordner & oDateiName)
            Else
                ' The search dialog reads the relative path and the drive from these shared
                ' fields. The result is cleared first so that a value left over from an earlier
                ' search is not taken for a new answer.
                WP_Module1.DateiOeffnenSuchen_OrdnerDateiname = Ordner & oDateiName
                WP_Module1.DateiOeffnenSuchen_OriginalLaufwerk = OrigLW
                WP_Module1.DateiOeffnenSuchen_Result = ""

                Dim p_frm As New frm_DateiOeffnenSuchen
                If p_frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    If WP_Module1.DateiOeffnenSuchen_Result <> "" Then
                        If File.Exists(WP_Module1.DateiOeffnenSuchen_Result) = True Then
                            Datei_Oeffnen(WP_Module1.DateiOeffnenSuchen_Result)
                        End If
                    End If
                End If
                Try
                    p_frm.Dispose()
                Catch ex As Exception

                End Try
            End If
        Else

            ' Each of the three extensions is searched separately, and whichever comes first in
            ' the path is the outermost archive.
            Dim zipPos As Integer = InStr(LCase(Ordner), ".zip\")
            Dim rarPos As Integer = InStr(LCase(Ordner), ".rar\")
            Dim cabPos As Integer = InStr(LCase(Ordner), ".cab\")

            Dim aPos As New ArrayList
            ' The positions are zero-padded to nine digits so that the string sort of the
            ' ArrayList gives numeric order. For example, a zip at 12 and a rar at 5 sort to
            ' "000000005" first, so firstPos is 5.
            If zipPos > 0 Then aPos.Add(Format(zipPos, "000000000"))
            If rarPos > 0 Then aPos.Add(Format(rarPos, "000000000"))
            If cabPos > 0 Then aPos.Add(Format(cabPos, "000000000"))
            aPos.Sort()

            Dim firstPos As Integer = Val(aPos(0))


            If firstPos > 0 Then
                ' InStr gives the 1-based position of the dot, so firstPos + 3 keeps the
                ' extension. For example, "Backup\a.zip\docs\" has the match at 9, giving Ar_Path
                ' "Backup\a.zip" and next_Ordner "\docs\".
                Dim Ar_Path As String = Strings.Left(Ordner, firstPos + 3)
                Dim next_Ordner As String = Strings.Right(Ordner, Len(Ordner) - firstPos - 3)

                If next_Ordner = "\" Then next_Ordner = ""

                Dim Ar_File As String = ""

                ' If the outer archive is missing on disk, only its own path is searched for. If
                ' the dialog is cancelled or its result does not exist, Ar_File stays empty and
                ' nothing is opened.
                If File.Exists(OrigLW & Ar_Path) = False Then
                    WP_Module1.DateiOeffnenSuchen_OrdnerDateiname = Ar_Path
                    WP_Module1.DateiOeffnenSuchen_OriginalLaufwerk = OrigLW
                    WP_Module1.DateiOeffnenSuchen_Result = ""

                    Dim p_frm As New frm_DateiOeffnenSuchen
                    If p_frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        If WP_Module1.DateiOeffnenSuchen_Result <> "" Then
                            If File.Exists(WP_Module1.DateiOeffnenSuchen_Result) = True Then
                                Ar_File = WP_Module1.DateiOeffnenSuchen_Result
                            End If
                        End If
                    End If
                    Try
                        p_frm.Dispose()
                    Catch ex As Exception

                    End Try
                Else
                    Ar_File = OrigLW & Ar_Path
                End If
                If Ar_File <> "" Then
                    ' DoEvents lets the wait cursor appear before the extraction, which can take a
                    ' while.
                    Me.Cursor = Cursors.WaitCursor
                    My.Application.DoEvents()

                    ' This list collects every archive passed through on the way down. Later, only
                    ' entries inside SessionTemp are deleted, so the original archive on disk is
                    ' kept.
                    Dim EntpackteDateien As New ArrayList

                    ' Each pass handles one archive nested inside the current one. It extracts
                    ' that archive into SessionTemp and carries on with the extracted copy, until
                    ' no archive segment is left in the remaining path.
                    Do Until LCase(next_Ordner).Contains(".zip\") = False And LCase(next_Ordner).Contains(".rar\") = False And LCase(next_Ordner).Contains(".cab\") = False
                        aPos = New ArrayList
                        zipPos = InStr(LCase(next_Ordner), ".zip\")
                        rarPos = InStr(LCase(next_Ordner), ".rar\")
                        cabPos = InStr(LCase(next_Ordner), ".cab\")
                        If zipPos > 0 Then aPos.Add(Format(zipPos, "000000000"))
                        If rarPos > 0 Then aPos.Add(Format(rarPos, "000000000"))
                        If cabPos > 0 Then aPos.Add(Format(cabPos, "000000000"))
                        aPos.Sort()

                        ' The remainder still starts with the "\" that followed the previous
                        ' archive, so it is stripped here to form a path inside the archive.
                        Dim ArPfad As String = Strings.Left(next_Ordner, Val(aPos(0)) + 3)
                        If Strings.Left(ArPfad, 1) = "\" Then ArPfad = Strings.Right(ArPfad, Len(ArPfad) - 1)
                        ' The -4 also drops the "\" after the extension. For example,
                        ' "\inner.rar\x\" (13 characters, match at 7) gives ArPfad "inner.rar" and
                        ' the remainder "x\".
                        Dim nARNextPath As String = Strings.Right(next_Ordner, Len(next_Ordner) - Val(aPos(0)) - 4)

                        Entpacken(Ar_File, ArPfad)
                        EntpackteDateien.Add(Ar_File)

                        ' The nested archive is expected at SessionTemp plus its path inside the
                        ' parent, so the extraction has to keep the folder structure.
                        Ar_File = GB_Helper.SessionTemp & ArPfad

                        next_Ordner = nARNextPath
                    Loop

                    ' The innermost archive is added here so it is also removed after the final
                    ' extraction.
                    EntpackteDateien.Add(Ar_File)

                    ' A lone separator means the file sits at the root of the innermost archive.
                    ' Otherwise all leading separators are stripped so the spec is relative to
                    ' that archive.
                    If next_Ordner = "\" Then next_Ordner = ""
                    If Len(next_Ordner) > 1 Then
                        Do Until Strings.Left(next_Ordner, 1) <> "\"
                            next_Ordner = Strings.Right(next_Ordner, Len(next_Ordner) - 1)
                        Loop
                    End If

                    Entpacken(Ar_File, next_Ordner & oDateiName)

                    ' Extraction errors are swallowed in Entpacken, so the existence check is the
                    ' only sign of success. If the file is missing, nothing is opened.
                    If File.Exists(GB_Helper.SessionTemp & next_Ordner & oDateiName) = True Then
                        Datei_Oeffnen(GB_Helper.SessionTemp & next_Ordner & oDateiName)
                    End If

                    ' The extracted target file is not in this list, so it remains in SessionTemp
                    ' for the program that opened it. Delete failures are ignored.
                    For i As Integer = 0 To EntpackteDateien.Count - 1
                        If Strings.Left(EntpackteDateien(i), Len(GB_Helper.SessionTemp)) = GB_Helper.SessionTemp Then
                            Try
                                File.Delete(EntpackteDateien(i))
                            Catch ex As Exception

                            End Try
                        End If
                    Next

                    Me.Cursor = Cursors.Default

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The extractor is chosen from the text after the last "." of the archive path. FileSpec is
    ''' the entry path inside the archive, and every branch writes into SessionTemp. Exceptions from
    ''' the rar and cab paths are caught and ignored, and other extensions do nothing.
    ''' </summary>
    Private Sub Entpacken(ByVal CompFile As String, ByVal FileSpec As String)
        Dim tmpArr() As String = Split(CompFile, ".")
        Dim tmpType As String = LCase(tmpArr(UBound(tmpArr)))
        Dim tmpError As Boolean = False
        Select Case tmpType
            Case "rar"
                Dim Rar_Extract As RARNET.Decompressor = Nothing
                Try
                    Rar_Extract = New RARNET.Decompressor(CompFile)
                Catch ex As Exception
                    tmpError = True
                End Try
                If Not Rar_Extract Is Nothing And tmpError = False Then
                    Try
                        Rar_Extract.UnPack(FileSpec, GB_Helper.SessionTemp)
                        Rar_Extract = Nothing
                    Catch ex As Exception
                        tmpError = True
                    End Try
                End If
                Rar_Extract = Nothing
                Rar_Extract = Nothing
            Case "zip"
                GB_Helper.GBFF.ZIPP_Entpacke_Mit_Pfad_in_Sessiontemp(CompFile, FileSpec, "WP5")
            Case "cab"
                Try
                    Dim tmpCab As New CabLib.Extract
                    With tmpCab
                        .SetSingleFile(FileSpec)
                        .ExtractFile(CompFile, GB_Helper.SessionTemp)
                    End With
                    tmpCab = Nothing
                Catch ex As Exception

                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Before the popup shows, each sub-item whose Tag names an open form gets a thumbnail. The
    ''' form's window contents are copied into a bitmap with BitBlt, then scaled into a 64-pixel box
    ''' with a frame image drawn over it.
    ''' </summary>
    Private Sub btn_OpenForms_PopupOpen(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.PopupOpenEventArgs) Handles btn_OpenForms.PopupOpen
        Dim tmpForm As Form
        Dim x1, x2 As IntPtr
        Dim screenFormGraphics As System.Drawing.Graphics
        Dim screenBitmapGraphics As System.Drawing.Graphics
        Dim formImage As System.Drawing.Bitmap
        Dim savedDesktop As System.Drawing.Bitmap
        For Each bID As DevComponents.DotNetBar.ButtonItem In btn_OpenForms.SubItems
            Dim tmName As String = bID.Tag
            tmpForm = My.Application.OpenForms.Item(bID.Tag)
            screenFormGraphics = tmpForm.CreateGraphics()
            formImage = New Bitmap(tmpForm.Width, tmpForm.Height)
            screenBitmapGraphics = Graphics.FromImage(formImage)
            screenFormGraphics.Save()
            x1 = screenFormGraphics.GetHdc()
            x2 = screenBitmapGraphics.GetHdc()
            BitBlt(x2, 0, 0, tmpForm.Width, tmpForm.Height, x1, 0, 0, 13369376)
            screenFormGraphics.ReleaseHdc(x1)
            screenBitmapGraphics.ReleaseHdc(x2)
            screenFormGraphics.Dispose()
            screenBitmapGraphics.Dispose()

            Dim tm_rate As Single = 0
            Dim desired_x As Integer = 64
            ' The longer side sets the scale so the aspect ratio is kept. For example, 800×600
            ' gives a rate of 12.5 and a 64×48 thumbnail, placed at x 0 and y 8 to centre it.
            If formImage.Width > formImage.Height Then
                tm_rate = formImage.Width / desired_x
            Else
                tm_rate = formImage.Height / desired_x
            End If

            Dim nuWidth As Integer = formImage.Width / tm_rate
            Dim nuHeight As Integer = formImage.Height / tm_rate

            Dim nuXpos As Integer = (desired_x - nuWidth) / 2
            Dim nuYpos As Integer = (desired_x - nuHeight) / 2

            ' The canvas is 4 pixels larger than the box, which leaves room around the centred
            ' image.
            savedDesktop = New Bitmap(desired_x + 4, desired_x + 4, Imaging.PixelFormat.Format32bppArgb)
            Dim g As Graphics = Graphics.FromImage(savedDesktop)
            g.FillRectangle(Brushes.Transparent, -10, -10, formImage.Width + 20, formImage.Height + 20)
            g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(formImage, nuXpos, nuYpos, nuWidth, nuHeight)
            g.DrawImage(My.Resources.Fensterrahmen, nuXpos, nuYpos, nuWidth - 1, nuHeight - 1)

            ' A clone is assigned because savedDesktop is disposed just below, while the button
            ' keeps the image.
            bID.Image = savedDesktop.Clone
            g.Dispose()
            savedDesktop.Dispose()
            formImage.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' The popup button is shown only while at least one open-form entry exists. The bar layout is
    ''' recalculated so the remaining items move into place.
    ''' </summary>
    Private Sub btn_OpenForms_SubItemsChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs) Handles btn_OpenForms.SubItemsChanged
        btn_OpenForms.Visible = btn_OpenForms.SubItems.Count > 0
        Bar1.RecalcLayout()
    End Sub
    ''' <summary>
    ''' A click on an entry raises the form named in the item's Tag. A sender that is not a
    ''' ButtonItem, or a form that cannot be found, is silently ignored. Minimized forms are
    ''' restored before being shown and brought to the front.
    ''' </summary>
    Public Sub OpenFormClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bID As DevComponents.DotNetBar.ButtonItem = Nothing
        Try
            bID = DirectCast(sender, DevComponents.DotNetBar.ButtonItem)
        Catch ex As Exception
        End Try
        If Not bID Is Nothing Then
            Dim obbj_Form As Form = Nothing
            Try
                obbj_Form = My.Application.OpenForms.Item(bID.Tag)
            Catch ex As Exception
            End Try
            If Not obbj_Form Is Nothing Then
                With obbj_Form
                    If obbj_Form.WindowState = FormWindowState.Minimized Then obbj_Form.WindowState = FormWindowState.Normal
                    obbj_Form.Visible = True
                    obbj_Form.BringToFront()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every dialog entry point here first checks VersionOK and does nothing if it fails.
    ''' </summary>
    Private Sub btn_Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Backup.Click
        If Not VersionOK() Then Exit Sub
        Dim m_frm As New frm_Backup
        m_frm.ShowDialog(Me)
        Try
            m_frm.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btn_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Restore.Click
        If Not VersionOK() Then Exit Sub
        Dim m_frm As New frm_Restore
        ' A confirmed restore sets RestartNormal and closes the main form. The dialog is disposed
        ' before Close on both branches.
        If m_frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            WP_Module1.RestartNormal = True
            Try
                m_frm.Dispose()
            Catch ex As Exception
            End Try
            Me.Close()
        Else
            Try
                m_frm.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Resets everything that depends on a selected disk. The cell images in column 0 are disposed
    ''' before the rows are cleared, so their bitmaps are released and not just dropped.
    ''' </summary>
    Public Sub DatentraegerMarkierungenEntfernen()
        With Me
            .Tree_Datentraeger.SelectedNodes.Clear()

            With .Grid_Dateiliste
                ' BeginUpdate and EndUpdate keep the grid from repainting during each image
                ' disposal and the clear.
                .BeginUpdate()
                For i As Integer = 0 To .Rows.Count - 1
                    Try
                        .GetCellImage(i, 0).Dispose()
                    Catch ex As Exception
                    End Try
                Next
                .Rows.Count = 0
                .Clear(C1.Win.C1FlexGrid.ClearFlags.All)

                .EndUpdate()
            End With

            .Grid_AudioTracks.Clear(C1.Win.C1FlexGrid.ClearFlags.All)
            .Grid_Preview.Clear(C1.Win.C1FlexGrid.ClearFlags.All)
            .TextBox_Preview.Text = ""
            .TextControl_Preview.ResetContents()
            .TextControl_Preview.Text = ""
            Try
                .PictureBox_Preview.Image = My.Resources.Blank_16
            Catch ex As Exception
            End Try

            ' This runs last, after the grids and previews are empty.
            .KeinDatentraegerMarkiert()
        End With

    End Sub
    ''' <summary>
    ''' The dialog result does not change anything here; the dialog is only disposed afterwards.
    ''' </summary>
    Private Sub btn_ImportDSC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportDSC2.Click
        If Not VersionOK() Then Exit Sub
        Dim m_frm As New frm_Import_DSC2
        If m_frm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

        End If
        Try
            m_frm.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This second import button runs the same handler as btn_ImportDSC2.
    ''' </summary>
    Private Sub btn_ImportDSC22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportDSC22.Click
        btn_ImportDSC2_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The column toggles share one pattern: the button check is flipped, Hidden(n) is written from
    ''' it, and column NAME_n is shown only while Hidden(n) is 0. Settings are saved only when
    ''' AllowChanges is set.
    ''' </summary>
    Private Sub btn_SP0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP0.Click
        btn_SP0.Checked = Not btn_SP0.Checked
        CUsettings.SpaltenSet.Hidden(0) = Not Val(btn_SP0.Checked)
        Grid_Dateiliste.Cols.Item("NAME_0").Visible = CUsettings.SpaltenSet.Hidden(0) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP1.Click
        btn_SP1.Checked = Not btn_SP1.Checked
        CUsettings.SpaltenSet.Hidden(1) = Not Val(btn_SP1.Checked)
        Grid_Dateiliste.Cols.Item("NAME_1").Visible = CUsettings.SpaltenSet.Hidden(1) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP2.Click
        btn_SP2.Checked = Not btn_SP2.Checked
        CUsettings.SpaltenSet.Hidden(2) = Not Val(btn_SP2.Checked)
        Grid_Dateiliste.Cols.Item("NAME_2").Visible = CUsettings.SpaltenSet.Hidden(2) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP3.Click
        btn_SP3.Checked = Not btn_SP3.Checked
        CUsettings.SpaltenSet.Hidden(3) = Not Val(btn_SP3.Checked)
        Grid_Dateiliste.Cols.Item("NAME_3").Visible = CUsettings.SpaltenSet.Hidden(3) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP4.Click
        btn_SP4.Checked = Not btn_SP4.Checked
        CUsettings.SpaltenSet.Hidden(4) = Not Val(btn_SP4.Checked)
        Grid_Dateiliste.Cols.Item("NAME_4").Visible = CUsettings.SpaltenSet.Hidden(4) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP5.Click
        btn_SP5.Checked = Not btn_SP5.Checked
        CUsettings.SpaltenSet.Hidden(5) = Not Val(btn_SP5.Checked)
        Grid_Dateiliste.Cols.Item("NAME_5").Visible = CUsettings.SpaltenSet.Hidden(5) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    Private Sub btn_SP6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SP6.Click
        btn_SP6.Checked = Not btn_SP6.Checked
        CUsettings.SpaltenSet.Hidden(6) = Not Val(btn_SP6.Checked)
        Grid_Dateiliste.Cols.Item("NAME_6").Visible = CUsettings.SpaltenSet.Hidden(6) = 0
        If AllowChanges Then WP.Save_CU_Settings("")
    End Sub
    ''' <summary>
    ''' This is a linear search returning the index of the first column with the given name, or -1
    ''' if none matches.
    ''' </summary>
    Private Function getColNoFromName(ByVal ColName As String) As Integer
        getColNoFromName = -1
        For i As Integer = 0 To Grid_Dateiliste.Cols.Count - 1
            If Grid_Dateiliste.Cols(i).Name = ColName Then
                getColNoFromName = i
                Exit For
            End If
        Next
    End Function


#End Region

End Class
