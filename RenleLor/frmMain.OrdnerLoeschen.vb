' Handles jumping from search results to their place in the trees and grid, and deleting archived
' folders from the main form. A search-result node is resolved to a disk ID, that disk's category
' is read from the database and selected, and the disk list is reloaded. The folder, file row or
' audio track is then selected, or the file is opened after an extension check. Folder deletion,
' from the disk tree or from a prepared ArrDelFolderList, goes through OrdnerAusArchivLoeschen,
' which rewrites the cached Folder.lst, stores it back in the disk's archive and deletes matching
' rows from the disk's own database, before the tree nodes and grid rows are removed.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.IO
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel.Design
Imports C1.C1Report
Imports C1.Win.C1Report
Imports System.Text
Imports System.Security.Cryptography
Imports DevComponents.AdvTree
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Leadtools.ImageProcessing
Imports System.Web
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports DevComponents.Editors
Imports Xceed.Zip
Imports Leadtools.Codecs
Imports Leadtools
Imports Leadtools.ImageProcessing.Color


Imports Xceed.FileSystem

Partial Public Class frmMain
	Inherits DevComponents.DotNetBar.Office2007RibbonForm


#Region "Controls"

#End Region


#Region "Controls Allgemein"

	Private Sub Tree_Suchergebnis_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tree_Suchergebnis.DoubleClick
		' The user setting decides whether a double-clicked file result is opened or only located
		' in the trees.
		Gehezu_Suchergebnis(CUsettings.Suchen.DoubleClickOpenFile)
	End Sub

	''' <summary>
	''' Handles exactly one selected node. An empty TagString marks a disk node whose Name is the
	''' disk ID. Otherwise TagString holds "File|path|name", "Folder|path" or "Track|row", and the
	''' disk ID comes from the parent node's Name.
	''' </summary>
	Private Sub Gehezu_Suchergebnis(Optional ByVal OpenFile As Boolean = False)

		If Tree_Suchergebnis.SelectedNodes.Count = 1 Then

			Me.Cursor = Cursors.WaitCursor
			Application.DoEvents()

			Dim Item As DevComponents.AdvTree.Node = Nothing
			Try
				Item = Tree_Suchergebnis.SelectedNode
			Catch ex As Exception
			End Try

			If Item IsNot Nothing Then

				If Item.TagString = "" Then

					Dim SeItem_DiskID As String = Item.Name
					Dim SerulKId As String = getKateIDfromDiskID(SeItem_DiskID)

					Dim KateNode As DevComponents.AdvTree.Node = Nothing
					' A disk with no category row, or a NULL category, yields "" and is looked for
					' under the "KEINE" category node.
					If SerulKId = "" Then
						Try
							KateNode = Tree_Kategorien.FindNodeByName("KEINE")
						Catch ex As Exception
						End Try
					Else
						Try
							KateNode = Tree_Kategorien.FindNodeByName(SerulKId)
						Catch ex As Exception
						End Try
					End If

					If KateNode IsNot Nothing Then
						If Tree_Kategorien.SelectedNode IsNot KateNode Then
							' OrdnerNichtLaden is a shared form flag held True only while the
							' category selection changes and the disk list reloads, and reset
							' right after.
							OrdnerNichtLaden = True
							Tree_Kategorien.SelectedNode = KateNode
							Datentraegerliste_Laden(False)
							OrdnerNichtLaden = False
						End If

						' The disk is selected only after the list has been reloaded, because the
						' reload can replace the tree's nodes.
						Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(SeItem_DiskID)
					End If
				Else
					Dim ts_Name() = Split(Item.TagString, "|")
					' With OpenFile False, a file result is located in the trees like the other
					' kinds instead of being opened.
					If ts_Name(0) = "File" And ts_Name(1) <> "" And ts_Name(2) <> "" And OpenFile = True Then
						Datei_Oeffnen_vorbereiten(ts_Name(1), ts_Name(2))
					Else
						Dim SeItem_DiskID As String = Item.Parent.Name
						Dim SerulKId As String = getKateIDfromDiskID(SeItem_DiskID)

						Dim KateNode As DevComponents.AdvTree.Node = Nothing
						If SerulKId = "" Then
							Try
								KateNode = Tree_Kategorien.FindNodeByName("KEINE")
							Catch ex As Exception
							End Try
						Else
							Try
								KateNode = Tree_Kategorien.FindNodeByName(SerulKId)
							Catch ex As Exception
							End Try
						End If

						If KateNode IsNot Nothing Then
							If Tree_Kategorien.SelectedNode IsNot KateNode Then
								OrdnerNichtLaden = True
								Tree_Kategorien.SelectedNode = KateNode
								Datentraegerliste_Laden(False)
								OrdnerNichtLaden = False
							End If

							' Expanding the disk node first builds its folder children so that the
							' later FindNodeByName calls can reach nodes below the disk.
							Tree_Datentraeger.FindNodeByName(SeItem_DiskID).Expanded = True

							Select Case ts_Name(0)
								Case "Folder"

									' Folder node names are the disk ID joined directly to the
									' path without its leading backslash. For disk "{A1}" and path
									' "\Docs\Sub" the node name is "{A1}Docs\Sub".
									If Microsoft.VisualBasic.Left(ts_Name(1), 1) = "\" Then
										ts_Name(1) = Microsoft.VisualBasic.Right(ts_Name(1), Microsoft.VisualBasic.Len(ts_Name(1)) - 1)
									End If

									Dim DirName As String = SeItem_DiskID & ts_Name(1)
									Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(DirName)
									' The same lookup and selection run again after pending UI
									' messages have been processed, giving the tree a chance to
									' finish handling the first selection.
									Application.DoEvents()
									Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(DirName)

								Case "File"
									If Microsoft.VisualBasic.Left(ts_Name(1), 1) = "\" Then
										ts_Name(1) = Microsoft.VisualBasic.Right(ts_Name(1), Microsoft.VisualBasic.Len(ts_Name(1)) - 1)
									End If

									Dim FileName As String = SeItem_DiskID & ts_Name(1)
									Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(FileName)
									Application.DoEvents()

									Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(FileName)
									Application.DoEvents()
									' The search starts at row 1, skipping the grid's first
									' (fixed) row. It compares names without regard to case, and
									' the first match is selected, scrolled to the top and ends
									' the loop.
									For i As Integer = 1 To Grid_Dateiliste.Rows.Count - 1
										If LCase(Grid_Dateiliste.GetData(i, getColNoFromName("NAME_0"))) = LCase(ts_Name(2)) Then
											Grid_Dateiliste.Rows(i).Selected = True
											Grid_Dateiliste.Select(i, 0, i, Grid_Dateiliste.Cols.Count - 1, True)
											Grid_Dateiliste.TopRow = i
											Exit For
										End If
									Next
								Case "Track"
									Tree_Datentraeger.SelectedNode = Tree_Datentraeger.FindNodeByName(SeItem_DiskID)
									' The stored track value is used directly as the grid row
									' index.
									Grid_AudioTracks.Rows(Val(ts_Name(1))).Selected = True
							End Select
						End If
					End If
				End If
			End If
		End If

		Me.Cursor = Cursors.Default

	End Sub

	''' <summary>
	''' Returns the KateID stored for the disk in DiskList, or "" when no row matches or the value
	''' cannot be read as a string, because GetString then throws and the exception is swallowed.
	''' </summary>
	Private Function getKateIDfromDiskID(ByVal DiskID As String) As String
		Dim SerulKId As String = ""
		Dim RunConn As New OleDb.OleDbConnection(oConnConStr)
		Dim RunCmd As New OleDb.OleDbCommand
		RunCmd.Connection = RunConn
		Dim RunReader As OleDb.OleDbDataReader = Nothing

		RunCmd.CommandText = "SELECT KateID FROM DiskList WHERE DiskID=?"
		' A Nothing disk ID is sent as "" so the positional OleDb parameter always has a value.
		RunCmd.Parameters.AddWithValue("?", If(DiskID, ""))

		RunConn.Open()

		RunReader = RunCmd.ExecuteReader
		RunReader.Read()
		Try
			SerulKId = RunReader.GetString(0)
		Catch ex As Exception
		End Try

		RunReader.Close()
		RunConn.Close()
		RunConn.Dispose()


		Return SerulKId
	End Function

#End Region

#Region "Controls Ribbon"

	Private Sub btn_ErweiterteSuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ErweiterteSuche.Click
		If VersionOK() = False Then Exit Sub

		' The GUID suffix gives each search window its own name, so several can be open at once.
		Dim fName As String = "SucheErweitert_" & Guid.NewGuid.ToString
		Dim frmChild As New frm_SucheErweitert
		frmChild.Name = fName
		frmChild.Show()

	End Sub

#End Region

#Region "Tree_Datentraeger"

	Private Sub mnu_OrdnerLoeschen_Click(sender As System.Object, e As System.EventArgs) Handles mnu_OrdnerLoeschen.Click

		If Tree_Datentraeger.SelectedNodes.Count <> 1 Then

			If Tree_Datentraeger.SelectedNodes.Count > 1 Then 'Mehrere Ordner löschen
				If GBFunc.GBmsg(LangTxt(865), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) <> MsgBoxResult.Yes Then Exit Sub
				Tree_Datentraeger.BeginUpdate()
				Dim del_NameList As New ArrayList

				For Each cNode As DevComponents.AdvTree.Node In Tree_Datentraeger.SelectedNodes

					'OrdnerFile (1.ter Parameter)
					Dim StammOrdnerName As String
					'Ordner (2.ter Parameter)
					Dim bennenenOrdnerName As String

					' Node names begin with the disk ID up to and including the first "}". The
					' rest becomes a backslash-rooted folder path, so "{A1}Docs\Sub" splits into
					' "{A1}" and "\Docs\Sub".
					Dim pos As Integer = InStr(cNode.Name, "}")
					StammOrdnerName = Microsoft.VisualBasic.Left(cNode.Name, pos)
					bennenenOrdnerName = Replace(cNode.Name, StammOrdnerName, "\")

					OrdnerAusArchivLoeschen(StammOrdnerName, bennenenOrdnerName)

					del_NameList.Add(cNode.Name)
				Next

				' Nodes are removed after the loop so that SelectedNodes is not modified while it
				' is being enumerated. Each goes through its own parent node, so the selected
				' folders may lie under different parents.
				For del_Item As Integer = 0 To del_NameList.Count - 1
					Try
						Dim del_Node As DevComponents.AdvTree.Node = Tree_Datentraeger.FindNodeByName(del_NameList(del_Item).ToString)
						del_Node.Parent.Nodes.Remove(del_Node)
					Catch ex As Exception
					End Try
				Next

				' Selection is cleared and the tree repainted only after every node is removed.
				Tree_Datentraeger.SelectedNodes.Clear()
				Tree_Datentraeger.EndUpdate()

				KeinDatentraegerMarkiert()
			End If
			Exit Sub

		End If

		'Einen Ordner löschen

		Dim Node_Datentraeger As DevComponents.AdvTree.Node = Nothing
		Try
			Node_Datentraeger = Tree_Datentraeger.SelectedNode
		Catch ex As Exception
		End Try

		If Node_Datentraeger IsNot Nothing Then

			'OrdnerFile (1.ter Parameter)
			Dim StammOrdnerName As String
			'Ordner (2.ter Parameter)
			Dim bennenenOrdnerName As String

			Dim pos As Integer = InStr(Node_Datentraeger.Name, "}")
			StammOrdnerName = Microsoft.VisualBasic.Left(Node_Datentraeger.Name, pos)
			bennenenOrdnerName = Replace(Node_Datentraeger.Name, StammOrdnerName, "\")

			' The folder is removed from the archive and database only after the user confirms.
			' The tree node is removed from its own parent's children.
			If GBFunc.GBmsg(LangTxt(863) & " <b>'" & Node_Datentraeger.Text & "'</b>" & LangTxt(864), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False) = MsgBoxResult.Yes Then
				OrdnerAusArchivLoeschen(StammOrdnerName, bennenenOrdnerName)
				Tree_Datentraeger.SelectedNodes.Clear()
				Node_Datentraeger.Parent.Nodes.Remove(Node_Datentraeger)
				KeinDatentraegerMarkiert()
			End If
		End If

	End Sub

	''' <summary>
	''' Works on ArrDelFolderList entries of the form "diskID¦\path¦display name". Callers can pass
	''' Sicherheitsfrage False to skip the confirmation.
	''' </summary>
	Private Sub mnu_OrdnerLoeschen2_Click(sender As System.Object, e As System.EventArgs, Optional ByVal Sicherheitsfrage As Boolean = True) Handles mnu_OrdnerLoeschen2.Click

		Dim Node_Datentraeger As DevComponents.AdvTree.Node = Nothing
		Try
			Node_Datentraeger = Tree_Datentraeger.SelectedNodes(0)
		Catch ex As Exception
		End Try

		Dim result As Microsoft.VisualBasic.MsgBoxResult = MsgBoxResult.Yes

		If Node_Datentraeger IsNot Nothing Then

			If ArrDelFolderList.Count = 1 Then
				Dim twArr() = Split(ArrDelFolderList(0), "¦")
				If Sicherheitsfrage = True Then result = GBFunc.GBmsg(LangTxt(863) & " <b>'" & twArr(2) & "'</b>" & LangTxt(864), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
				If result = MsgBoxResult.Yes Then

					OrdnerAusArchivLoeschen(twArr(0), twArr(1))

					' Rebuilds the tree node name from an entry. "{A1}" and "\Docs" give
					' "{A1}Docs", and the grid row is found by its NAME_0 user data
					' "FOLDER_{A1}Docs".
					Dim DirName As String = twArr(0) & Microsoft.VisualBasic.Right(twArr(1), Microsoft.VisualBasic.Len(twArr(1)) - 1)

					Try
						' Only direct children of the selected node are removed here. A missing
						' node is ignored.
						Node_Datentraeger.Nodes.Remove(Tree_Datentraeger.FindNodeByName(DirName))
					Catch ex As Exception
					End Try
					For i As Integer = 1 To Grid_Dateiliste.Rows.Count - 1
						If Grid_Dateiliste.GetUserData(i, getColNoFromName("NAME_0")) = "FOLDER_" & DirName Then
							Grid_Dateiliste.Rows.Remove(i)
							Exit For
						End If
					Next
				End If
			Else
				If ArrDelFolderList.Count > 1 Then
					If Sicherheitsfrage = True Then result = GBFunc.GBmsg(LangTxt(865), LangTxt(830), GB_Functions.MsgboxImage.Fragezeichen, GB_Functions.GBMSGButton.YesNo, 2, False, False, "", False, "", 30, False)
					If result = MsgBoxResult.Yes Then
						Tree_Datentraeger.BeginUpdate()
						Grid_Dateiliste.BeginUpdate()
						For j As Integer = 0 To ArrDelFolderList.Count - 1
							Dim twArr() = Split(ArrDelFolderList(j), "¦")
							OrdnerAusArchivLoeschen(twArr(0), twArr(1))

							Dim DirName As String = twArr(0) & Microsoft.VisualBasic.Right(twArr(1), Microsoft.VisualBasic.Len(twArr(1)) - 1)
							Try
								Node_Datentraeger.Nodes.Remove(Tree_Datentraeger.FindNodeByName(DirName))
							Catch ex As Exception
							End Try
							For i As Integer = 1 To Grid_Dateiliste.Rows.Count - 1
								If Grid_Dateiliste.GetUserData(i, getColNoFromName("NAME_0")) = "FOLDER_" & DirName Then
									Grid_Dateiliste.Rows.Remove(i)
									Exit For
								End If
							Next
						Next
						Grid_Dateiliste.EndUpdate()
						Tree_Datentraeger.EndUpdate()
					End If
				End If
			End If
		End If

		' The list is emptied in every case, including cancel or no selection, so a later call
		' never reuses stale entries.
		ArrDelFolderList = New ArrayList
	End Sub

	''' <summary>
	''' Removes a folder and everything below it from the disk's cached Folder.lst and from its file
	''' database, with a progress label shown in Bar2 during the work.
	''' </summary>
	Private Sub OrdnerAusArchivLoeschen(ByVal DiskID As String, ByVal Ordner As String)

		Me.Cursor = Cursors.WaitCursor

		lbl_Bar2Info.Text = LangTxt(866)
		Bar2.Visible = True
		Application.DoEvents()
		Bar2.RecalcLayout()

		' Folder.lst is extracted into the cache only when it is not already there. If extraction
		' does not produce it, the list step is skipped and the database is still cleaned.
		If IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Folder.lst") = False Then
			'Archiv extrahieren
			WP.Entpacke_AusExtended(DiskID, "Folder.lst", 2)
		End If

		If IO.File.Exists(CacheOrdner & "Media\" & DiskID & "\Folder.lst") = True Then

			Dim Arr_Folder As ArrayList = GBFF.LoadArrayList(CacheOrdner & "Media\" & DiskID & "\Folder.lst")
			Dim Arr_Folder_neu As New ArrayList
			For CC_arr As Integer = 0 To Arr_Folder.Count - 1
				Dim cArr() = Split(Arr_Folder(CC_arr), "¦")

				' Compared case-insensitively. For DiskID "{A}" and Ordner "\Docs", an entry is
				' dropped when it equals "{a}:\docs" or starts with "{a}:\docs\", so entries below
				' that folder are dropped too, but not siblings such as "\Docs2".
				If LCase(cArr(0)) = LCase(DiskID & ":" & Ordner) OrElse LCase(Microsoft.VisualBasic.Left(cArr(0), Microsoft.VisualBasic.Len(DiskID) + 1 + Microsoft.VisualBasic.Len(Ordner.TrimEnd("\"c) & "\"))) = LCase(DiskID & ":" & Ordner.TrimEnd("\"c) & "\") Then
					Continue For
				Else
					Arr_Folder_neu.Add(Arr_Folder(CC_arr))
				End If
			Next

			' The old list is deleted before the filtered list is saved under the same name. The
			' saved file is then added back into the disk's archive, so the archive and the cache
			' match.
			IO.File.Delete(CacheOrdner & "Media\" & DiskID & "\Folder.lst")
			GBFF.SaveArrayList(CacheOrdner & "Media\" & DiskID & "\Folder.lst", Arr_Folder_neu)

			lbl_Bar2Info.Text = LangTxt(867)
			lbl_Bar2Info.Refresh()
			Bar2.RecalcLayout()

			WP.HinzufuegenZuExtended(DiskID, CacheOrdner & "Media\" & DiskID & "\Folder.lst", 2)

		End If

		'Hier Datei(en) aus Datenbank löschen
		Dim ArrFiles_Database As New ArrayList
		Dim ArrFolder_Database As New ArrayList

		' Each disk has its own database file named after its disk ID. Without that file, no rows
		' are deleted.
		Dim DBFile As String = GlobalSettings.Ordner_Datenbank & DiskID & ".dscdb"
		If IO.File.Exists(DBFile) = True Then

			' The connection string is a template whose %DB% placeholder is replaced with this
			' disk's database path.
			Dim Conn_Files As New OleDb.OleDbConnection(Replace(Files_oConnConStr, "%DB%", DBFile))
			Dim Comm_Files As New OleDb.OleDbCommand
			Comm_Files.Connection = Conn_Files
			Dim Reader_Files As OleDb.OleDbDataReader = Nothing

			Conn_Files.Open()

			lbl_Bar2Info.Text = LangTxt(868)
			lbl_Bar2Info.Refresh()
			Bar2.RecalcLayout()

			' Rows for the folder itself and, through LIKE with "\%", for every folder below it
			' are deleted in one statement. Wildcard characters in the name are bracketed.
			Dim OrdnerSql As String = Remove_Sonderzeichen(Ordner, True, 0, False)
			Dim OrdnerLike As String = Replace(Replace(Replace(OrdnerSql.TrimEnd("\"c), "[", "[[]"), "%", "[%]"), "_", "[_]")
			' For an OrdnerSql of "\My_Docs", the pattern becomes "\My[_]Docs\%". This removes
			' "\My_Docs\Sub" but not "\My_Docs2" or "\MyXDocs\Sub".
			Comm_Files.CommandText = "DELETE FROM DiskFiles WHERE Ordner = '" & OrdnerSql & "' OR Ordner LIKE '" & OrdnerLike & "\%'"
			Comm_Files.ExecuteNonQuery()

			Conn_Files.Close()
			Conn_Files.Dispose()

		End If

		' The progress bar is hidden and the cursor restored after both steps, whether or not
		' either file existed.
		lbl_Bar2Info.Text = ""
		Bar2.Visible = False
		Me.Cursor = Cursors.Default

	End Sub

#End Region

#Region "Grid_AudioTracks"

	''' <summary>
	''' Takes the text after the last dot, trimmed and lower-cased, as the extension. A name with no
	''' dot uses the whole name. Extensions in the dangerous list need confirmation in a warning
	''' dialog unless the user has turned that hint off.
	''' </summary>
	Private Sub Datei_Oeffnen(ByVal Dateiname As String)

		Dim Arr_Dateiname() = Split(Dateiname, ".")

		Dim ext As String = Trim(LCase(Arr_Dateiname(UBound(Arr_Dateiname))))
		Dim datei_ruausführen As Boolean = False

		If Arr_Extensionen_Gefaehrlich.Contains(ext) = True Then
			If CUsettings.NoHintDangerFile = True Then
				datei_ruausführen = True
			Else

				Dim frm As Form = New frm_WarnungGefaehrliche_Datei
				If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then datei_ruausführen = True
			End If
		Else
			datei_ruausführen = True
		End If

		'fertig warnung
		If datei_ruausführen = True Then
			Try
				' The file is opened through the shell. Any failure is reported only with the
				' system "hand" sound.
				System.Diagnostics.Process.Start(Dateiname)
			Catch ex As Exception
				My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
			End Try
		End If

		' The form is re-enabled on every path, whether the file was started, refused or failed.
		Me.Enabled = True

	End Sub

#End Region

End Class
