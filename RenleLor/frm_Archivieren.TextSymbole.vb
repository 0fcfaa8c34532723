' Text files from Liste_Dateien are read, cut to a set length and written as Unicode previews
' under PreviewFolder, plus a filtered copy under the session temp folder that feeds the search
' index. Two nearly identical routines share this work: get_TextDateiInfos takes the even indexes
' and get_TextDateiInfos2 the odd ones. Both write into the shared Arr_SuchIndex, Arr_Textdateien
' and Info_Anz_TextDateien. get_Symbole builds an icon job list, hands it to ICext.exe through
' files in the session temp folder, and polls until a marker file disappears or the user cancels.
Imports System.IO

Partial Public Class frm_Archivieren
	Inherits DevComponents.DotNetBar.Office2007Form


#Region "Archivieren - Textdateien"
	''' <summary>
	''' lesen der TextDateien
	''' </summary>
	''' <remarks></remarks>
	Private Sub get_TextDateiInfos()

		Dim ArbeitsOrdner As String

		Dim Previewhash As String


		' Both lists are padded to the length of Liste_Dateien so that the later Item(i) writes
		' stay in range; slot i always belongs to file i.
		Do While Arr_SuchIndex.Count < Liste_Dateien.Count
			Try
				Arr_SuchIndex.Add("")
			Catch ex As Exception

			End Try
		Loop
		Do While Arr_Textdateien.Count < Liste_Dateien.Count
			Try
				Arr_Textdateien.Add("")
			Catch ex As Exception

			End Try
		Loop

		ArbeitsOrdner = PreviewFolder
		GB_Helper.GBFF.MakeDir(ArbeitsOrdner)
		CleanUpDir.Add(ArbeitsOrdner)

		' Step 2 from 0 visits only even indexes. get_TextDateiInfos2 starts at 1, so each index
		' is handled by exactly one routine.
		For i As Integer = 0 To Liste_Dateien.Count - 1 Step 2

			' The extension is the part after the last dot, so "readme.Log" gives "log". A name
			' without a dot gives UBound 0 and is skipped.
			Dim PF = Split(CStr(Liste_Dateien.Item(i)), ".")

			If UBound(PF) > 0 Then
				Select Case Trim(LCase(PF(UBound(PF))))
					Case "txt", "ini", "reg", "log", "bat", "cmd", "inf"


						' If FileInfo or CInt throws, the size stays 0, and the file passes the
						' size check only when minSize_TXT is 0 or less.
						Dim getFileSize As Integer = 0
						Try
							Dim fi As New System.IO.FileInfo(Liste_Dateien.Item(i))
							getFileSize = CInt(fi.Length)

						Catch ex As Exception

						End Try


						If getFileSize >= WP_Module1.CUsettings.Archivieren.minSize_TXT AndAlso getFileSize <= MaxFileSize Then

							Dim WebContentU As String = ""


							Try
								' When the process working set is above 400 MB, RamMinimize is
								' called before the next file is read.
								If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then

									RamMinimize()

								End If
							Catch ex As Exception

							End Try
							PreviewFilename = CStr(Liste_Dateien.Item(i))

							If DebugInfo Then System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_T1_Info.log", Format(Now, "g") + vbTab + "get_TextDateiInfos: " + Liste_Dateien.Item(i) + vbNewLine)


							Try
								' A failed read leaves the content empty, which fails the blank
								' test below, so nothing is written for that file.
								WebContentU = File.ReadAllText(CStr(Liste_Dateien.Item(i)))
							Catch ex As Exception

							End Try


							Try
								If Len(WebContentU) > WP_Module1.CUsettings.Archivieren.TXT_Length Then
									WebContentU = Strings.Left(WebContentU, WP_Module1.CUsettings.Archivieren.TXT_Length)
								End If

								' Content made only of line breaks, tabs and spaces is treated as
								' empty and skipped.
								If Trim(Replace(Replace(WebContentU, vbNewLine, ""), vbTab, "")) <> "" Then
									If Len(WebContentU) > WP_Module1.CUsettings.Archivieren.TXT_Length Then
										WebContentU = Strings.Left(WebContentU, WP_Module1.CUsettings.Archivieren.TXT_Length)
									End If

									If Trim(Replace(WebContentU, vbNewLine, "")) <> "" Then
										' Previews are grouped into subfolders by CInt(i / 1000).
										' For example, i = 2400 goes to "2\2400.txt" and i = 2600
										' goes to "3\2600.txt".
										Previewhash = Format(CInt(i / 1000), "########0") & "\"

										If Not (Directory.Exists(PreviewFolder & Previewhash)) Then
											Try
												Directory.CreateDirectory(PreviewFolder & Previewhash)
											Catch ex As Exception

											End Try
										End If
										Try
											System.IO.File.WriteAllText(PreviewFolder & Previewhash & Format(i, "###########0") & ".txt", WebContentU, System.Text.Encoding.Unicode)
										Catch ex As Exception

										End Try
										' A file is counted and indexed only when the preview
										' really exists on disk. If the write fails, slot i keeps
										' its empty entries.
										If System.IO.File.Exists(PreviewFolder & Previewhash & Format(i, "###########0") & ".txt") = True Then
											Info_Anz_TextDateien += 1

											Do While Arr_SuchIndex.Count < Liste_Dateien.Count
												Arr_SuchIndex.Add("")
											Loop
											Do While Arr_Textdateien.Count < Liste_Dateien.Count
												Arr_Textdateien.Add("")
											Loop


											Try
												' The search copy goes to the \s\ subfolder of the
												' current disk. The index entry below stores that
												' relative path without ".txt".
												System.IO.File.WriteAllText(GB_Helper.SessionTemp & currDiskID & "\s\" & Format(i, "###########0") & ".txt", Remove_Sonderzeichen4(WebContentU, True, 60000, False), System.Text.Encoding.Unicode)
											Catch ex As Exception

											End Try
											Arr_SuchIndex.Item(i) = currDiskID & "\s\" & Format(i, "###########0")
											Arr_Textdateien.Item(i) = "1"
											' Disabling the cancel button stops the loop after the
											' current file. Cancel_TextDateien is checked once per
											' index at the bottom of the loop.
											If btn_EinlesenAbbrechen.Enabled = False Then Exit For
										End If

									End If
								End If

							Catch ex As Exception
								' Any failure while processing one file pauses for half a second
								' and moves on to the next index.
								Threading.Thread.Sleep(500)
							End Try
						End If
				End Select
			End If
			If Cancel_TextDateien = True Then Exit For
		Next
		' These flags tell the rest of the form that the even-index pass has finished.
		Running_Textdateien = False
		Done_Text1 = True
	End Sub

	''' <summary>
	''' lesen der TextDateien
	''' </summary>
	''' <remarks></remarks>
	Private Sub get_TextDateiInfos2()

		Dim ArbeitsOrdner As String

		Dim Previewhash As String


		Do While Arr_SuchIndex.Count < Liste_Dateien.Count
			Try
				Arr_SuchIndex.Add("")
			Catch ex As Exception

			End Try
		Loop
		Do While Arr_Textdateien.Count < Liste_Dateien.Count
			Try
				Arr_Textdateien.Add("")
			Catch ex As Exception

			End Try
		Loop

		ArbeitsOrdner = PreviewFolder
		GB_Helper.GBFF.MakeDir(ArbeitsOrdner)
		CleanUpDir.Add(ArbeitsOrdner)

		' This loop works on the odd indexes with the same steps. It differs in its log file name,
		' its use of Remove_Sonderzeichen5 and its own Running and Done flags.
		For i As Integer = 1 To Liste_Dateien.Count - 1 Step 2

			Dim PF = Split(CStr(Liste_Dateien.Item(i)), ".")

			If UBound(PF) > 0 Then
				Select Case Trim(LCase(PF(UBound(PF))))
					Case "txt", "ini", "reg", "log", "bat", "cmd", "inf"


						Dim getFileSize As Integer = 0
						Try
							Dim fi As New System.IO.FileInfo(Liste_Dateien.Item(i))
							getFileSize = CInt(fi.Length)
						Catch ex As Exception

						End Try


						If getFileSize >= WP_Module1.CUsettings.Archivieren.minSize_TXT AndAlso getFileSize <= MaxFileSize Then

							Dim WebContentU As String = ""

							' Here the working-set check has no Try block, unlike the even-index
							' routine.
							If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then
								RamMinimize()
							End If

							PreviewFilename = CStr(Liste_Dateien.Item(i))

							If DebugInfo Then System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_T2_Info.log", Format(Now, "g") + vbTab + "get_TextDateiInfos2: " + Liste_Dateien.Item(i) + vbNewLine)


							Try
								WebContentU = File.ReadAllText(CStr(Liste_Dateien.Item(i)))
							Catch ex As Exception

							End Try


							Try
								If Len(WebContentU) > WP_Module1.CUsettings.Archivieren.TXT_Length Then
									WebContentU = Strings.Left(WebContentU, WP_Module1.CUsettings.Archivieren.TXT_Length)
								End If

								If Trim(Replace(Replace(WebContentU, vbNewLine, ""), vbTab, "")) <> "" Then
									If Len(WebContentU) > WP_Module1.CUsettings.Archivieren.TXT_Length Then
										WebContentU = Strings.Left(WebContentU, WP_Module1.CUsettings.Archivieren.TXT_Length)
									End If

									If Trim(Replace(WebContentU, vbNewLine, "")) <> "" Then
										Previewhash = Format(CInt(i / 1000), "########0") & "\"

										If Not (Directory.Exists(PreviewFolder & Previewhash)) Then
											Try
												Directory.CreateDirectory(PreviewFolder & Previewhash)
											Catch ex As Exception

											End Try
										End If
										Try
											System.IO.File.WriteAllText(PreviewFolder & Previewhash & Format(i, "###########0") & ".txt", WebContentU, System.Text.Encoding.Unicode)
										Catch ex As Exception

										End Try
										If System.IO.File.Exists(PreviewFolder & Previewhash & Format(i, "###########0") & ".txt") = True Then
											Info_Anz_TextDateien += 1

											Do While Arr_SuchIndex.Count < Liste_Dateien.Count
												Arr_SuchIndex.Add("")
											Loop
											Do While Arr_Textdateien.Count < Liste_Dateien.Count
												Arr_Textdateien.Add("")
											Loop


											Try
												' The search copy is filtered by
												' Remove_Sonderzeichen5 instead of
												' Remove_Sonderzeichen4.
												System.IO.File.WriteAllText(GB_Helper.SessionTemp & currDiskID & "\s\" & Format(i, "###########0") & ".txt", Remove_Sonderzeichen5(WebContentU, True, 60000, False), System.Text.Encoding.Unicode)
											Catch ex As Exception

											End Try
											Arr_SuchIndex.Item(i) = currDiskID & "\s\" & Format(i, "###########0")
											Arr_Textdateien.Item(i) = "1"
											If btn_EinlesenAbbrechen.Enabled = False Then Exit For
										End If

									End If
								End If

							Catch ex As Exception
								Threading.Thread.Sleep(500)
							End Try
						End If
				End Select
			End If
			If Cancel_TextDateien = True Then Exit For
		Next
		' These flags mark the odd-index pass as finished.
		Running_Textdateien2 = False
		Done_Text2 = True
	End Sub
#End Region

#Region "Symbole auslesen"

	Private Sub get_Symbole()

		If DebugInfo Then System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_GSS_Info.log", Format(Now, "g") & vbTab & "get_Symbole..." & vbNewLine)

		' The restart request is cleared at the start, so only a new request made during this run
		' stays set.
		Restart_SymboleThread = False


		' When neither icon option is on, the method only clears Running_Symbole.
		If WP_Module1.CUsettings.Archivieren.Read_EXE_Icon = True Or WP_Module1.CUsettings.Archivieren.Read_ICO_Icon = True Then

			Dim Count_of_Symbols_Extracted As Integer = 0

			Do While Arr_Symbole.Count < Liste_Dateien.Count
				Arr_Symbole.Add("")
			Loop

			Dim ARR_ICON As New ArrayList

			For i As Integer = 0 To Liste_Dateien.Count - 1


				Dim PF = Split(CStr(Liste_Dateien.Item(i)), ".")

				' Only files whose Arr_Symbole slot is still empty are queued, so icons found
				' earlier are not extracted again.
				If UBound(PF) > 0 And Arr_Symbole(i) = "" Then

					Select Case Trim(LCase(PF(UBound(PF))))
						Case "ico"
							If WP_Module1.CUsettings.Archivieren.Read_ICO_Icon = True Then
								' Each job line joins the source path, the 16-pixel PNG target and
								' the 32-pixel PNG target with "¦". For index 7 the targets are
								' "7_16.png" and "7_32.png" in PreviewFolder.
								ARR_ICON.Add(Liste_Dateien.Item(i) + "¦" + PreviewFolder + Format(i, "###########0") + "_16.png¦" + PreviewFolder + Format(i, "###########0") + "_32.png")
							End If
						Case "exe"
							If WP_Module1.CUsettings.Archivieren.Read_EXE_Icon = True Then
								ARR_ICON.Add(Liste_Dateien.Item(i) + "¦" + PreviewFolder + Format(i, "###########0") + "_16.png¦" + PreviewFolder + Format(i, "###########0") + "_32.png")
							End If
					End Select
				End If
				If btn_EinlesenAbbrechen.Enabled = False Then Exit For
			Next

			GB_Helper.GBFF.MakeDir(GB_Helper.SessionTemp & currDiskID & "\")

			If btn_EinlesenAbbrechen.Enabled Then 'wenn nach oben kein Abbruch..

				' The external tool receives three quoted paths: the job list, a counter file that
				' starts at "0", and the running marker file written next.
				GB_Helper.GBFF.SaveArrayList(GB_Helper.SessionTemp & currDiskID & "\GetIcons.lst", ARR_ICON)
				System.IO.File.WriteAllText(GB_Helper.SessionTemp & currDiskID & "\IcCount.nfo", "0", System.Text.Encoding.Unicode)
				System.IO.File.WriteAllText(GB_Helper.SessionTemp & currDiskID & "\IcRunning.nfo", "1001", System.Text.Encoding.Unicode)
				Process.Start(My.Application.Info.DirectoryPath & "\ICext.exe", Chr(34) & GB_Helper.SessionTemp & currDiskID & "\GetIcons.lst" & Chr(34) & " " & Chr(34) & GB_Helper.SessionTemp & currDiskID & "\IcCount.nfo" & Chr(34) & " " & Chr(34) & GB_Helper.SessionTemp & currDiskID & "\IcRunning.nfo" & Chr(34))

				' A short pause comes before the first check of the marker file.
				Threading.Thread.Sleep(250)

				Dim ExtractIcons As Boolean = True
				Dim ExtractIcons_try As Boolean = False

				' The loop keeps waiting while the marker file exists, or while the last existence
				' check threw. It checks once per second.
				Do While ExtractIcons = True Or ExtractIcons_try = True
					Try
						ExtractIcons = System.IO.File.Exists(GB_Helper.SessionTemp & currDiskID & "\IcRunning.nfo")
						ExtractIcons_try = False
					Catch ex As Exception
						ExtractIcons_try = True
					End Try
					Threading.Thread.Sleep(1000)
					' On cancel, the marker file is deleted and waiting stops.
					If btn_EinlesenAbbrechen.Enabled = False Then
						Try
							System.IO.File.Delete(GB_Helper.SessionTemp & currDiskID & "\IcRunning.nfo")
						Catch ex As Exception

						End Try
						Exit Do
					End If
				Loop
				If DebugInfo Then System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_GSE_Info.log", Format(Now, "g") & vbTab & "get_Symbole beendet" & vbNewLine)

				My.Application.DoEvents()

			End If
			Threading.Thread.Sleep(1500)
			My.Application.DoEvents()
		End If

		' Running_Symbole is cleared on every path, including when icon reading is turned off.
		Running_Symbole = False
	End Sub
#End Region

End Class
