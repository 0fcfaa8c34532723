' Builds a full-text search index for the files in Liste_Dateien. get_PDFInfos extracts PDF text
' with PDFBox, while get_WordInfos and get_WordInfos2 load doc, docx and rtf files into the text
' controls TXC and TXC2, one taking even list positions and the other odd ones. For each usable
' file, the cleaned full text goes to SessionTemp & currDiskID & "\s\<index>.txt" and that
' relative path is stored in Arr_SuchIndex at the same index. A shortened preview is written under
' PreviewFolder. The shared lists are padded to Liste_Dateien.Count first, so slot i always
' belongs to file i, and each routine ends by clearing its Running flag and setting its Done flag.
Option Explicit On

Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Threading
Imports TXTextControl
Imports System.IO
Imports System.Text

Partial Public Class frm_Archivieren
	Inherits DevComponents.DotNetBar.Office2007Form

#Region "Dateiindex_erstellen"

	''' <summary>
	''' Guards Info_Anz_WordDateien, which both Word routines increment, so that increments made at
	''' the same time are not lost.
	''' </summary>
	Private ReadOnly WordZaehlerLock As New Object

	Private Sub get_PDFInfos()

		' Pads with empty strings so the later Arr_SuchIndex(i) and Arr_PDFDateien(i) assignments
		' stay in range; existing entries are left untouched.
		While Arr_SuchIndex.Count < Liste_Dateien.Count
			Arr_SuchIndex.Add("")
		End While
		While Arr_PDFDateien.Count < Liste_Dateien.Count
			Arr_PDFDateien.Add("")
		End While

		For i As Integer = 0 To Liste_Dateien.Count - 1

			' The last piece after splitting on "." is taken as the extension, e.g. "a.b.PDF"
			' gives "PDF". A name without any dot has UBound 0 and is skipped.
			Dim strDateiArr() As String = Split(Liste_Dateien.Item(i), ".")
			Dim FileSize As Integer

			Try
				If UBound(strDateiArr) > 0 Then

					' Files whose path starts with PreviewFolder (case-insensitive) are skipped,
					' so the generated preview files are never indexed themselves.
					If LCase(Strings.Left(Liste_Dateien.Item(i), Len(PreviewFolder))) <> LCase(PreviewFolder) Then


						Select Case Trim(LCase(strDateiArr(UBound(strDateiArr))))
							Case "pdf"
								FileSize = 0
								Try
									Dim finfo As New IO.FileInfo(Liste_Dateien.Item(i))
									' FileSize is an Integer, so a file of 2 GB or more makes this
									' assignment throw; FileSize is then set to -1 and fails the
									' minimum check.
									FileSize = finfo.Length
								Catch ex As OverflowException
									FileSize = -1
								Catch ex As Exception
								End Try

								' minSize_PDF is in kilobytes, e.g. 5 means at least 5120 bytes.
								' If the size could not be read for another reason, FileSize stays
								' 0 and passes only when minSize_PDF is 0.
								If FileSize >= CUsettings.Archivieren.minSize_PDF * 1024 Then
									If FileSize <= MaxFileSize Then
										' WorkingSet is in bytes, so dividing twice by 1024 gives
										' megabytes; above 400 MB memory is reduced before the
										' next file is loaded.
										If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then RamMinimize()
										PreviewFilename = (Liste_Dateien.Item(i))

										If DebugInfo Then
											System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_P_Info.log", Format(Now, "g") + vbTab + "get_PDFInfos: " + Liste_Dateien.Item(i) + vbCrLf)
										End If

										Dim strFilenamePDF As String = ""
										Dim FehlerAufgetreten As Boolean = False
										' Declared outside the Try so the Finally block can close
										' the document even when text extraction fails.
										Dim tmpPDFDoc As org.pdfbox.pdmodel.PDDocument = Nothing
										Try
											Dim myTextStripper As New org.pdfbox.util.PDFTextStripper
											tmpPDFDoc = org.pdfbox.pdmodel.PDDocument.load(Liste_Dateien.Item(i))
											strFilenamePDF = (myTextStripper.getText(tmpPDFDoc))
										Catch ex As Exception
											FehlerAufgetreten = True
										Finally
											If tmpPDFDoc IsNot Nothing Then
												Try
													tmpPDFDoc.close()
												Catch ex As Exception
													FehlerAufgetreten = True
												End Try
											End If
										End Try

										' Only a successful extraction with some text other than
										' spaces and line breaks produces index and preview
										' entries.
										If Not FehlerAufgetreten And Not Trim(Replace(strFilenamePDF, vbCrLf, "")) = "" Then

											While Arr_SuchIndex.Count < Liste_Dateien.Count
												Arr_SuchIndex.Add("")
											End While
											While Arr_PDFDateien.Count < Liste_Dateien.Count
												Arr_PDFDateien.Add("")
											End While

											Try
												' The full text is cleaned and written for the
												' search index. A failed write is ignored, yet
												' Arr_SuchIndex(i) is still set. Format(i,
												' "###########0") yields the plain number, e.g. 42
												' gives "42".
												System.IO.File.WriteAllText(SessionTemp & currDiskID & "\s\" & Format(i, "###########0") & ".txt", Remove_Sonderzeichen3(strFilenamePDF, True, 60000, False), System.Text.Encoding.Unicode)
											Catch ex As Exception
											End Try
											Arr_SuchIndex(i) = currDiskID & "\s\" & Format(i, "###########0")

											' Only the preview is cut to PDF_Length characters;
											' the index file above keeps the cleaned full text.
											If Len(strFilenamePDF) > CUsettings.Archivieren.PDF_Length Then strFilenamePDF = Strings.Left(strFilenamePDF, CUsettings.Archivieren.PDF_Length)
											Try
												System.IO.File.WriteAllText(PreviewFolder & Format(i, "###########0") & ".txt", strFilenamePDF, System.Text.Encoding.Unicode)
											Catch ex As Exception
											End Try

											'durch autom. Löschung durch Virenscanner möglich...
											If System.IO.File.Exists(PreviewFolder & Format(i, "###########0") & ".txt") Then

												' Counted only when the preview file really exists
												' on disk, matching the check above.
												Info_Anz_PDF += 1

												Arr_PDFDateien(i) = "1"

												' The disabled-button stop is checked only after a
												' PDF preview was written, while Cancel_PDF below is
												' checked after every file.
												If Not btn_EinlesenAbbrechen.Enabled Then Exit For
											End If

										End If
									End If
								End If
						End Select

					End If

				End If

			Catch ex As Exception
				' Any unexpected error for one file causes a 500 ms pause, after which the loop
				' moves on to the next file.
				Thread.Sleep(500)
			End Try

			If Cancel_PDF Then Exit For

		Next

		' These flags are set whether the loop finished, was cancelled or left early.
		Running_PDFDateien = False
		Done_PDF = True

	End Sub


	''' <summary>
	''' Indexes Word and RTF files at even positions using TXC, and writes both a truncated docx
	''' preview and a text file for the full-text search.
	''' </summary>
	Private Sub get_WordInfos()

		While Arr_SuchIndex.Count < Liste_Dateien.Count
			Arr_SuchIndex.Add("")
		End While
		While Arr_Worddateien.Count < Liste_Dateien.Count
			Arr_Worddateien.Add("")
		End While

		' Step 2 from 0 visits 0, 2, 4, …; get_WordInfos2 starts at 1, so together they cover
		' every index once.
		For i As Integer = 0 To Liste_Dateien.Count - 1 Step 2

			Try
				Dim strDateiArr() As String = Split(Liste_Dateien.Item(i), ".")
				Dim FileSize As Integer
				If UBound(strDateiArr) > 0 Then
					If LCase(Strings.Left(Liste_Dateien.Item(i), Len(PreviewFolder))) <> LCase(PreviewFolder) Then
						Select Case Trim(LCase((strDateiArr(UBound(strDateiArr)))))
							Case "doc", "docx", "rtf"

								FileSize = 0
								Try
									Dim finfo As New IO.FileInfo(Liste_Dateien.Item(i))
									' Any failure here, including a size of 2 GB or more that does
									' not fit the Integer, leaves FileSize at 0.
									FileSize = finfo.Length
								Catch ex As Exception
								End Try

								If FileSize >= CUsettings.Archivieren.minSize_Word * 1024 Then
									If FileSize <= MaxFileSize Then
										If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then RamMinimize()
										PreviewFilename = (Liste_Dateien.Item(i))


										If DebugInfo Then
											System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_W1_Info.log", Format(Now, "g") + vbTab + "get_WordInfos: " + Liste_Dateien.Item(i) + vbCrLf)
										End If


										' Groups previews into subfolders by index. CInt rounds
										' half to even, e.g. i=400 gives 0, i=600 gives 1, i=1500
										' gives 2 and i=2500 also gives 2.
										Dim strSubfolder As String = Format(CInt(i / 1000), "########0") & "\"

										If Not System.IO.Directory.Exists(PreviewFolder & strSubfolder) Then
											Try
												System.IO.Directory.CreateDirectory(PreviewFolder & strSubfolder)
											Catch ex As Exception
											End Try
										End If

										Dim saveFile As String = PreviewFolder & strSubfolder & Format(i, "###########0") & ".docx"

										With TXC
											' Clears the control so text from the previous
											' document cannot leak into this one.
											.ResetContents()
											.Text = ""

											Dim ftype As TXTextControl.StreamType = 0

											Select Case Trim(LCase(strDateiArr(UBound(strDateiArr))))
												Case "doc" : ftype = StreamType.MSWord
												Case "docx" : ftype = StreamType.WordprocessingML
												Case "rtf" : ftype = StreamType.RichTextFormat
												Case "htm", "html", "asp", "aspx" : ftype = StreamType.HTMLFormat
											End Select

											' fehler becomes True only when Load returns without
											' an exception, so the block below runs only for
											' loaded documents.
											Dim fehler As Boolean = False
											Try

												.Load(Liste_Dateien.Item(i), ftype)

												fehler = True
											Catch ex As Exception
											End Try

											Try

												If fehler Then

													While Arr_SuchIndex.Count < Liste_Dateien.Count
														Arr_SuchIndex.Add("")
													End While
													While Arr_Worddateien.Count < Liste_Dateien.Count
														Arr_Worddateien.Add("")
													End While

													Try
														System.IO.File.WriteAllText(SessionTemp & currDiskID & "\s\" & Format(i, "###########0") & ".txt", Remove_Sonderzeichen6(.Text, True, 60000, False), System.Text.Encoding.Unicode)
													Catch ex As Exception
													End Try

													Arr_SuchIndex(i) = currDiskID & "\s\" & Format(i, "###########0")

													' Selects the first DOC_Length characters; this
													' selection becomes both the docx preview and the
													' half-size search text.
													.Selection.Start = 0
													.Selection.Length = CUsettings.Archivieren.DOC_Length

													If Trim(Replace(.Selection.Text, vbCrLf, "")) <> "" Then
														.Selection.Save(saveFile, StreamType.WordprocessingML)
														While Arr_Worddateien.Count < (i + 1)
															Arr_Worddateien.Add("")
														End While
														' CInt(True) is -1 in VB, so an existing file gives
														' "1" and a missing file gives "0".
														Arr_Worddateien(i) = Format(-1 * CInt(File.Exists(saveFile)), "0")
														'Halbgroße Datei anlegen, über die die Volltextsuche geht...
														System.IO.File.WriteAllText(PreviewFolder & strSubfolder & Format(i, "") & ".txt", Trim(Replace(Replace(.Selection.Text, vbCrLf, " "), vbTab, " ")), System.Text.Encoding.Unicode)

														' Same lock as in get_WordInfos2, because both
														' routines update this one counter.
														SyncLock WordZaehlerLock
															Info_Anz_WordDateien += 1
														End SyncLock
													End If

												End If
											Catch ex As Exception
												' An error after loading causes a 500 ms pause; the
												' loop then continues with the next file.
												Thread.Sleep(500)
											End Try

										End With

									End If


								End If

						End Select

					End If
				End If

			Catch ex As Exception
			End Try

			' Both stop conditions are checked after every file, whether or not it was indexed.
			If Not btn_EinlesenAbbrechen.Enabled Then Exit For
			If Cancel_Word Then Exit For


		Next

		' These flags are set on every exit from the loop, so code waiting for them sees an end
		' even after cancellation.
		Running_Worddateien = False
		Done_Word1 = True
	End Sub

	''' <summary>
	''' Same steps as get_WordInfos for odd positions using TXC2, with Remove_Sonderzeichen7 for
	''' cleaning and the preview subfolder created before the MaxFileSize check.
	''' </summary>
	Private Sub get_WordInfos2()

		While Arr_SuchIndex.Count < Liste_Dateien.Count
			Arr_SuchIndex.Add("")
		End While
		While Arr_Worddateien.Count < Liste_Dateien.Count
			Arr_Worddateien.Add("")
		End While

		For i As Integer = 1 To Liste_Dateien.Count - 1 Step 2
			Try
				Dim strDateiArr() As String = Split(Liste_Dateien.Item(i), ".")
				Dim FileSize As Integer
				If UBound(strDateiArr) > 0 Then
					If LCase(Strings.Left(Liste_Dateien.Item(i), Len(PreviewFolder))) <> LCase(PreviewFolder) Then
						Select Case Trim(LCase((strDateiArr(UBound(strDateiArr)))))
							Case "doc", "docx", "rtf"

								FileSize = 0
								Try
									Dim finfo As New IO.FileInfo(Liste_Dateien.Item(i))
									FileSize = finfo.Length
								Catch ex As Exception
								End Try

								If FileSize >= CUsettings.Archivieren.minSize_Word * 1024 Then
									' The subfolder is created for any file above the minimum
									' size, even when MaxFileSize then excludes it.
									Dim strSubfolder As String = Format(CInt(i / 1000), "########0") & "\"

									If Not System.IO.Directory.Exists(PreviewFolder & strSubfolder) Then
										Try
											System.IO.Directory.CreateDirectory(PreviewFolder & strSubfolder)

										Catch ex As Exception
										End Try
									End If


									Dim saveFile As String = PreviewFolder & strSubfolder & Format(i, "###########0") & ".docx"
									If FileSize <= MaxFileSize Then

										If My.Application.Info.WorkingSet / 1024 / 1024 > 400 Then RamMinimize()
										PreviewFilename = (Liste_Dateien.Item(i))


										If DebugInfo Then
											System.IO.File.AppendAllText(DebugFolder & Format(Now, "HHmmssffff") & "_W2_Info.log", Format(Now, "g") + vbTab + "get_WordInfos2: " + Liste_Dateien.Item(i) + vbCrLf)
										End If


										With TXC2
											.ResetContents()
											.Text = ""

											Dim ftype As TXTextControl.StreamType = 0

											Select Case Trim(LCase(strDateiArr(UBound(strDateiArr))))
												Case "doc" : ftype = StreamType.MSWord
												Case "docx" : ftype = StreamType.WordprocessingML
												Case "rtf" : ftype = StreamType.RichTextFormat
												Case "htm", "html", "asp", "aspx" : ftype = StreamType.HTMLFormat
											End Select

											Dim fehler As Boolean = False
											Try

												.Load(Liste_Dateien.Item(i), ftype)
												fehler = True
											Catch ex As Exception
											End Try

											Try
												If fehler Then

													While Arr_SuchIndex.Count < Liste_Dateien.Count
														Arr_SuchIndex.Add("")
													End While
													While Arr_Worddateien.Count < Liste_Dateien.Count
														Arr_Worddateien.Add("")
													End While

													Try
														System.IO.File.WriteAllText(SessionTemp & currDiskID & "\s\" & Format(i, "###########0") & ".txt", Remove_Sonderzeichen7(.Text, True, 60000, False), System.Text.Encoding.Unicode)
													Catch ex As Exception
													End Try

													Arr_SuchIndex(i) = currDiskID & "\s\" & Format(i, "###########0")

													.Selection.Start = 0
													.Selection.Length = CUsettings.Archivieren.DOC_Length 'max Anzahl an Zeichen speichern

													If Trim(Replace(.Selection.Text, vbCrLf, "")) <> "" Then
														.Selection.Save(saveFile, StreamType.WordprocessingML)

														' Arr_Worddateien already has Liste_Dateien.Count
														' entries from the padding above, so index i is in
														' range; the value is "1" if the docx was written.
														Arr_Worddateien(i) = Format(-1 * CInt(File.Exists(saveFile)), "0")
														'Halbgroße Datei anlegen, über die die Volltextsuche geht...
														System.IO.File.WriteAllText(PreviewFolder & strSubfolder & Format(i, "") & ".txt", Trim(Replace(Replace(.Selection.Text, vbCrLf, " "), vbTab, " ")), System.Text.Encoding.Unicode)

														SyncLock WordZaehlerLock
															Info_Anz_WordDateien += 1
														End SyncLock
													End If

												End If

											Catch ex As Exception
												Thread.Sleep(500)
											End Try

										End With

									End If


								End If

						End Select

					End If
				End If

			Catch ex As Exception
			End Try

			If Not btn_EinlesenAbbrechen.Enabled Then Exit For
			If Cancel_Word Then Exit For


		Next

		' This flag and Done_Word2 belong to this odd-index routine only; get_WordInfos sets its
		' own pair.
		Running_Worddateien2 = False
		Done_Word2 = True
	End Sub

#End Region
End Class
