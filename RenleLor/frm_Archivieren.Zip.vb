Imports System.Management
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.IO.Path
Imports DevComponents.DotNetBar.ScrollBarAdv
Imports Microsoft.VisualBasic.FileIO
Imports DevComponents.DotNetBar
Imports DevComponents.Tree
Imports DevComponents.AdvTree
Imports System.Collections


Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub ZippDateien_integrieren(Optional ByVal OrigAuflundLoeschen As Boolean = False)
        Dim cntListeDateien As Integer = 0

        For i As Integer = cntListeDateien To Liste_Dateien.Count - 1
            If (i > -1 And i < Liste_Dateien.Count) And btn_EinlesenAbbrechen.Enabled = True Then
                Dim RxDateiName() As String = Split(Liste_Dateien.Item(i), ".")
                Dim ext As String = Trim(LCase(RxDateiName(UBound(RxDateiName))))
                If ext = "zip" Or ext = "cab" Or ext = "rar" Then
                    If Len(Liste_Dateien.Item(i)) > 255 Then
                        CompressedsRead.Add(LCase(Liste_Dateien.Item(i)))
                        ext = ""
                        If Microsoft.VisualBasic.Left(Liste_Dateien.Item(i), Len(GB_Helper.SessionTemp)) = GB_Helper.SessionTemp And OrigAuflundLoeschen Then
                            Try : SetAttr(Liste_Dateien.Item(i), FileAttribute.Normal) : Catch ex As Exception : End Try
                            Try : File.Delete(Liste_Dateien.Item(i)) : Catch ex As Exception : End Try
                        End If
                    End If
                End If


                Dim isOrigAuflundLoeschen As Boolean = OrigAuflundLoeschen
                Dim ZipAmEnde As Boolean = False
                Select Case ext
                    Case "zip", "cab", "rar"
                        Dim ExtAktiv As Boolean = (ext = "zip" And Not CUsettings.Archivieren.Disable_ZIP) Or (ext = "rar" And Not CUsettings.Archivieren.Disable_RAR) Or (ext = "cab" And Not CUsettings.Archivieren.Disable_CAB)

                        If ExtAktiv And Not CompressedsRead.Contains(LCase(Liste_Dateien.Item(i))) Then
                            CompressedsRead.Add(LCase(Liste_Dateien.Item(i)))
                            InfoTxZip = GB_Helper.GBFF.FilenameOnly(Liste_Dateien.Item(i), False)
                            Dim ZielZippname As String = ""
                            Dim OrdnerName As String = ""

                            If LCase(Microsoft.VisualBasic.Left(Liste_Dateien.Item(i), Len(GB_Helper.SessionTemp))) <> LCase(GB_Helper.SessionTemp) Then
                                isOrigAuflundLoeschen = False
                            End If

                            If isOrigAuflundLoeschen = False Then
                                'Verzeichnis erstellen
                                Dim TMPdirName As String = Liste_Dateien.Item(i)

                                If Mid(TMPdirName, 2, 2) = ":\" Then
                                    TMPdirName = Microsoft.VisualBasic.Right(TMPdirName, Len(TMPdirName) - 3)
                                ElseIf Microsoft.VisualBasic.Left(currLW, 1) = "\" Then
                                    TMPdirName = Replace(TMPdirName, currLW, "\", 1)
                                End If
                                If Microsoft.VisualBasic.Right(TMPdirName, 1) <> "\" Then TMPdirName = TMPdirName & "\"
                                OrdnerName = GB_Helper.SessionTemp & currDiskID + "\" + TMPdirName
                                GB_Helper.GBFF.MakeDir(OrdnerName)
                                If Not CleanUpDir.Contains(GB_Helper.SessionTemp & currDiskID) Then CleanUpDir.Add(GB_Helper.SessionTemp & currDiskID)
                                ZielZippname = OrdnerName & GB_Helper.GBFF.FilenameOnly(Liste_Dateien.Item(i), False)
                                Try
                                    File.Copy(Liste_Dateien.Item(i), ZielZippname, True)
                                Catch ex As Exception
                                End Try
                            Else
                                ZielZippname = Liste_Dateien.Item(i) + ".tmp"
                                Try : SetAttr(Liste_Dateien.Item(i), FileAttribute.Normal) : Catch : End Try
                                Try : File.Move(Liste_Dateien.Item(i), Liste_Dateien.Item(i) + ".tmp") : Catch : End Try
                                OrdnerName = Liste_Dateien.Item(i) + "\"
                                GB_Helper.GBFF.MakeDir(OrdnerName)
                            End If
                            Try : SetAttr(ZielZippname, FileAttribute.Normal) : Catch : End Try

                            If File.Exists(ZielZippname) Then
                                InfoTxZip = GB_Helper.GBFF.FilenameOnly(Liste_Dateien.Item(i), False)

                                Dim ZipStoped As Boolean = False

                                If Len(ZielZippname) > 254 Then ext = ""
                                Select Case ext


                                    Case "zip"
                                        UnzipperValue = 0
                                        If DebugInfo Then
                                            File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_ZI_Info.log", (Format(Now, "g") & vbTab & "Zip: ") + Liste_Dateien.Item(i) + vbCrLf)
                                        End If

                                        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"
                                        Archivieren_ZippDatei = Liste_Dateien.Item(i)
                                        Archivieren_ZippKennwort = ""
                                        Archivieren_ZippPasswordCanceled = False

                                        Dim curPassword As String = ""

                                        Dim retrycnt As Integer = 0
                                        Dim ArcZ As Xceed.Zip.ZipArchive = Nothing
                                        Try : ArcZ = New Xceed.Zip.ZipArchive(New Xceed.FileSystem.DiskFile(ZielZippname)) : Catch ex As Exception : ZipStoped = True : End Try
                                        If Not ArcZ Is Nothing And Not ZipStoped Then
                                            Dim ArcFiles() As Xceed.FileSystem.AbstractFile = ArcZ.GetFiles(True, "*.*")
                                            For z As Integer = 0 To UBound(ArcFiles)
                                                UnzipperValue = CInt(z / (UBound(ArcFiles) + 1) * 100)

                                                Dim ZielOrdner As String = OrdnerName & "\" & ArcFiles(z).ParentFolder.FullName
                                                If Not IstUnterOrdner(OrdnerName, ZielOrdner) Then
                                                    If Not btn_EinlesenAbbrechen.Enabled Then Exit For
                                                    Continue For
                                                End If


                                                While True
                                                    ArcZ.DefaultDecryptionPassword = curPassword
                                                    Try
                                                        ArcFiles(z).CopyTo(New Xceed.FileSystem.DiskFolder(ZielOrdner), True)
                                                    Catch ex As Exception
                                                        Dim InnerError As String = ""
                                                        If Not ex.InnerException Is Nothing Then InnerError = LCase(ex.InnerException.Message)
                                                        If (LCase(ex.Message).Contains("decryption password") Or InnerError.Contains("invalid decryption password")) And Not Archivieren_ZippPasswordCanceled And Not Archivieren_ZippNeedPassword Then
                                                            If retrycnt < 3 Then
                                                                retrycnt += 1
                                                                Archivieren_ZippNeedPassword = True
                                                                Do Until Archivieren_ZippNeedPassword = False
                                                                    Try : My.Application.DoEvents() : Catch : End Try
                                                                Loop
                                                                If Archivieren_ZippPasswordCanceled Then
                                                                    Exit While
                                                                Else
                                                                    curPassword = Archivieren_ZippKennwort
                                                                End If
                                                                Continue While
                                                            Else
                                                                ZipAmEnde = True
                                                                ZipStoped = True
                                                                Exit While
                                                            End If
                                                        Else
                                                            ZipAmEnde = True
                                                            ZipStoped = True
                                                            Exit While
                                                        End If
                                                    End Try
                                                    Exit While
                                                End While

                                                If Not btn_EinlesenAbbrechen.Enabled Or ZipStoped Then
                                                    Exit For

                                                End If

                                            Next
                                        End If

                                        UnzipperValue = -1


                                    Case "rar"
                                        If DebugInfo Then
                                            File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_RA_Info.log", (Format(Now, "g") & vbTab & "RAR: ") + Liste_Dateien.Item(i) + vbCrLf)
                                        End If
                                        Dim myRAR As RARNET.Decompressor = Nothing

                                        Try : myRAR = New RARNET.Decompressor(ZielZippname) : Catch ex As Exception : ZipStoped = True : End Try
                                        If Not myRAR Is Nothing And Not ZipStoped Then
                                            Try : myRAR.UnPackAll(OrdnerName) : myRAR = Nothing : Catch ex As Exception : ZipStoped = True : End Try
                                        Else
                                            myRAR = Nothing
                                        End If
                                        myRAR = Nothing
                                    Case "cab"
                                        If DebugInfo Then
                                            File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_CA_Info.log", (Format(Now, "g") & vbTab & "CAB: ") + Liste_Dateien.Item(i) + vbCrLf)
                                        End If
                                        Try
                                            Dim MyCABber As New CabLib.Extract()
                                            With MyCABber
                                                .ExtractFile(ZielZippname, OrdnerName)
                                            End With
                                            MyCABber = Nothing
                                        Catch ex As Exception
                                            ZipStoped = True
                                        End Try
                                End Select
                                If LCase(Microsoft.VisualBasic.Left(ZielZippname, Len(GB_Helper.SessionTemp))) = LCase(GB_Helper.SessionTemp) Then
                                    Try : SetAttr(ZielZippname, FileAttribute.Normal) : Catch ex As Exception : End Try
                                    Try : File.Delete(ZielZippname) : Catch ex As Exception : End Try
                                    If ZipStoped Then
                                        Try : System.IO.Directory.Delete(GB_Helper.GBFF.FolderNameFromFilename(ZielZippname)) : Catch ex As Exception : End Try
                                    End If
                                End If
                                If (Not ZipStoped Or (LCase(Microsoft.VisualBasic.Left(ZielZippname, Len(GB_Helper.SessionTemp))) = LCase(GB_Helper.SessionTemp))) And Not ZipAmEnde Then
                                    Liste_Dateien.Item(i) = ""
                                Else
                                    Liste_Dateien.Item(i) = Liste_Dateien.Item(i) + ".UnpackError"
                                End If
                            End If
                        End If
                End Select
            End If
        Next

        While True
            istZippIntegration = True

            Dim NeueZählung As New List(Of String)
            NeueZählung = GetFileList(GB_Helper.SessionTemp & currDiskID, True)

            istZippIntegration = False

            If Not ZippFound And Not RarFound And Not CabFound Then
                InfoTxZip = GB_Helper.LangTxt(988)
                Exit While
            Else
                InfoTxZip = GB_Helper.LangTxt(987)


                ZippDateien_integrieren(True)
                If Not btn_EinlesenAbbrechen.Enabled Then
                    Exit While
                End If
            End If
        End While
        ZipOrdnerUmsetzen = False
    End Sub

    Private Shared Function IstUnterOrdner(ByVal Basis As String, ByVal Ziel As String) As Boolean
        Try
            Dim BasisVoll As String = System.IO.Path.GetFullPath(Basis).TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
            Dim ZielVoll As String = System.IO.Path.GetFullPath(Ziel).TrimEnd("\"c, "/"c) & System.IO.Path.DirectorySeparatorChar
            Return ZielVoll.StartsWith(BasisVoll, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub tmr_Info_ZippEntpacken_Tick(sender As Object, e As EventArgs) Handles tmr_Info_ZippEntpacken.Tick
        lbl_Info_Einlesen.Text = Format(ListFolders_cnt, "###,###,###,###,###,###,##0") & " " & GB_Helper.LangTxt(982) & ", " & Format(ListFiles_cnt, "###,###,###,###,###,##0") & " " & GB_Helper.LangTxt(983) & "... "
        If FrmIsGadget Then
            Dim Anz_Dat_gesamt As Double = Info_Anz_TextDateien + Info_Anz_Bilddateien + Info_Anz_ExcelDateien + Info_Anz_WordDateien + Info_Anz_PDF + Info_Anz_MusikDateien + Info_Anz_Symbole
            lbl_GadgetInfo.Text = "<p align='center'>" & GB_Helper.LangTxt(989) & ":<br/>" & GB_Helper.LangTxt(982) & ": <b>" & Format(ListFolders_cnt, "") & "</b><br/>" & GB_Helper.LangTxt(983) & ": <b>" & Format(ListFiles_cnt, "") & "</b></p>"
        End If

        If Archivieren_ZippNeedPassword And Not ZippPwdFrageIsOpen Then

            If CUsettings.Archivieren.DisablePWDFrage = False Then
                ZippPwdFrageIsOpen = True
                Dim myPwdPrompt As Form = New frm_ZippPwd
                If myPwdPrompt.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                End If
                Try : myPwdPrompt.Dispose() : Catch ex As Exception : End Try
                Archivieren_ZippNeedPassword = False
                ZippPwdFrageIsOpen = False
            Else
                Archivieren_ZippNeedPassword = False
            End If



        End If

        If UnzipperValue >= 0 And UnzipperValue <= 100 Then
            If ProgressBar3.Visible = False Then
                ProgressBar3.Visible = True
                ProgressBar3.Refresh()
            End If
            ProgressBar3.Value = UnzipperValue
        Else
            If ProgressBar3.Visible = True Then
                ProgressBar3.Visible = False
                ProgressBar3.Value = 0
            End If
        End If
        If Not ZipOrdnerUmsetzen Then


            tmr_Info_ZippEntpacken.Enabled = False
            lbl_Info_ZippEinlesen.Image = My.Resources.Blank_16

            If Not btn_EinlesenAbbrechen.Enabled Then
                TempBereinigen()
                My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
                Panel_OKAbbrechen.Enabled = True
                ItemPanel1.Enabled = True
                btn_RefreshDriveList.Enabled = True
                Me.ControlBox = True
                btn_EinlesenAbbrechen.Enabled = True

                If SelectedDriveButton IsNot Nothing Then SelectedDriveButton.Checked = False
                TabControl1.SelectedTab = Tab_Nix
                GB_Helper.GBFunc.SpeicherbedarfMinimieren()
            Else
                GB_Helper.GBFunc.SpeicherbedarfMinimieren()
                lbl_Info_ZippEinlesen.Text = ""
                AlleDateiInfosHolen()
            End If
        Else
            lbl_Info_ZippEinlesen.Text = InfoTxZip
        End If

    End Sub

End Class
